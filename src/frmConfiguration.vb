Imports TALNOREL_ClassLibrary


Public Class frmConfiguration

    ''' <summary>
    ''' Filled in Load; until then both arrays hold Nothing, and index i in each goes with keyRL(i)
    ''' and keyValue(i).
    ''' </summary>
    Public ComboBox1(2) As ComboBox            'ComboBox1用配列（ダイヤルのマウスボタン）
    Public NumericUpdown1(2) As NumericUpDown  'NumericUpdown1用配列（ダイヤルの回数）

    ''' <summary>
    ''' Only OKBtn_Click copies this into DocFolderPath, so a folder chosen and then cancelled is
    ''' dropped.
    ''' </summary>
    Dim docFolder As String       '文書フォルダ（ＯＫで確定）

    '-------------------------------------------------------------------
    'ロード時
    '
    '-------------------------------------------------------------------
    Private Sub frmConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'コントロール配列定義
        ComboBox1(0) = ComboBox1_0
        ComboBox1(1) = ComboBox1_1
        ComboBox1(2) = ComboBox1_2
        NumericUpdown1(0) = NumericUpdown1_0
        NumericUpdown1(1) = NumericUpdown1_1
        NumericUpdown1(2) = NumericUpdown1_2

        '現在の設定値を表示
        Label1.BackColor = MainBgColor
        ' Each box is checked only when its switch is exactly 1; any other value shows unchecked.
        CheckBox1.Checked = (keyLockSw = 1)
        CheckBox2.Checked = (pwMaskSw = 1)
        CheckBox3.Checked = (gateOpenSw = 1)

        For i = 0 To 2
            ComboBox1(i).Items.Clear()
            ComboBox1(i).Items.AddRange(New Object() {"(選択)", "左ｸﾘｯｸ", "右ｸﾘｯｸ"})
            ' "L" selects item 1, "R" item 2, and anything else item 0, the placeholder; for
            ' example keyRL(i) = "R" shows 右ｸﾘｯｸ.
            ComboBox1(i).SelectedIndex = IIf(keyRL(i) = "L", 1, IIf(keyRL(i) = "R", 2, 0))
            ' Stored counts are clamped to 1 through 9 before display, so 0 shows as 1 and 12 as
            ' 9.
            NumericUpdown1(i).Value = Math.Min(Math.Max(keyValue(i), 1), 9)
        Next

        docFolder = DocFolderPath
        TextBox1.Text = docFolder
        TextBox2.Text = IDPasswordFolder
        Label3.Text = ""

    End Sub


    'フォーム上の描画時
    Private Sub frmConfiguration_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        '---グラデーション処理
        Dim Gradation As Gradation = New Gradation
        Gradation.ControlGradation(Me, e.Graphics, BaseColor, BaseLightColor, SystemColors.Control, 3)
        Gradation = Nothing
    End Sub


    '背景色の選択
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Using cd As New ColorDialog
            cd.Color = Label1.BackColor
            If cd.ShowDialog() = DialogResult.OK Then
                Label1.BackColor = cd.Color
            End If
        End Using
    End Sub


    '文書フォルダの選択
    Private Sub docFolderBtn_Click(sender As Object, e As EventArgs) Handles docFolderBtn.Click
        Using fbd As New FolderBrowserDialog
            fbd.Description = "添付ファイルを参照するフォルダを指定して下さい"
            ' The browser starts at the pending choice, so a second browse resumes where the first
            ' ended rather than at DocFolderPath.
            fbd.SelectedPath = docFolder
            If fbd.ShowDialog() = DialogResult.OK Then
                docFolder = fbd.SelectedPath
                TextBox1.Text = docFolder
            End If
        End Using
    End Sub


    'ルートフォルダの変更
    Private Sub rootFolderBtn_Click(sender As Object, e As EventArgs) Handles rootFolderBtn.Click
        Using fbd As New FolderBrowserDialog
            fbd.ShowNewFolderButton = True
            fbd.Description = "新しいルートフォルダを指定して下さい"
            If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' Only when RootPathChange returns True is the new root stored, with a trailing
            ' backslash, so "D:\Data" is saved as "D:\Data\"; on False the dialog stays open with
            ' nothing saved.
            If RootPathChange(IDPasswordFolder, fbd.SelectedPath, Label3) Then
                SaveSetting("BelneRix.NP", "Startup", "PATH", fbd.SelectedPath & "\")
                '新しいルートフォルダは再起動後に利用する
                Me.Close()
                'メインフォームは設定画面の ShowDialog が戻った後、メインのループで閉じる
                Frm1.BeginInvoke(New MethodInvoker(AddressOf Frm1.Close))
            End If
        End Using
    End Sub


    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        ' DocFolderPath is written before the save, reload and reinitialise calls so they work
        ' with the folder chosen here; Invalidate then has the main form repaint.
        DocFolderPath = docFolder
        RegistrySaveSub()
        RegistryGetSub()
        CommonInitializeSub()
        Frm1.Invalidate()
        Me.Close()
    End Sub


    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

End Class
