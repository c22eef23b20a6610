' Keeps the main window locked behind a three-dial combination panel until the right key is
' entered, then opens the data tree. Load sets up shared state, hides the menu, tree and input
' area, prepares the database connection and restores the window geometry. Each dial image counts
' up 0 to 9 with the mouse button that was used. Image5 checks the dials against the stored key,
' then Timer2 plays the handle animation and Timer1 slides the panel shut, ending in GateOpenSub.
' When gateOpenSw is 1 at load, GateOpenSub runs at once and the dial panel is never shown.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Order matters: ImageLoadSub must run before dialResetSub, which reads nCircleImg(0).
    ''' DBInitSub may close the form when the database cannot be created.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Frm1 = Me

        CommonInitializeSub()

        '子プロセス関連のコントロールを無効にする
        Timer1.Enabled = False
        Timer2.Enabled = False

        'メインメニュー区分を初期化
        BunruiSave = ""

        '余白をとる
        marginTop = 100
        marginBottom = 100
        marginLeft = 100
        marginRight = 100

        '画像ロード
        ImageLoadSub()

        'ダイヤル初期化
        dialResetSub()

        'メニューコントロールを抑止（暗証番号入力後に動作させる）    
        MenuStrip1.Visible = False
        TreeView1.Visible = False
        GroupBox1.Visible = False
        CancelBtn.Enabled = False
        SaveBtn.Enabled = False

        '初期ステータスメッセージ
        ssLabel1.Text = ""
        ssLabel2.Text = ""
        ssLabel3.Text = ""

        ' The guidance image is shown only when guidanceSw is False.
        Image7.Visible = IIf(guidanceSw, False, True)

        'コントロール配列定義
        controlArrayDefineSub()

        'データベース、テーブルの初期設定
        DBInitSub()

        'フォームの位置とサイズの復元
        formPosSub(1)


        'パネルを中央に
        Panel1.Top = CInt((Me.ClientSize.Height - Panel1.Height) / 2)
        Panel1.Left = CInt((Me.ClientSize.Width - Panel1.Width) / 2)

        'パネルを最前面へ
        Panel1.BringToFront()

        If gateOpenSw = 1 Then

            'ゲートオープン直後
            SplitContainer1.Visible = True
            GateOpenSub()

        End If

        'ツールチップテキストの定義
        toolTipTextSub()

    End Sub

    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The gradient is redrawn on every paint using BaseColor and BaseLightColor.
        Dim Gradation As New TALNOREL_ClassLibrary.Gradation
        Gradation.ControlGradation(Me, e.Graphics, BaseColor, BaseLightColor, SystemColors.Control, 3)
        Gradation = Nothing
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Panel1 is made visible only on the locked path, because GateOpenSub has already hidden
        ' it when gateOpenSw is 1.
        If gateOpenSw = 0 Then
            Panel1.Visible = True
        End If
        loadSw = True
    End Sub

    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' DataSaveCheckFunc returns 0 after saving and 2 when nothing is being edited, and both
        ' store the window geometry. A return of 1 cancels the close.
        Select Case DataSaveCheckFunc()
            Case 0
                formPosSub(2)
            Case 1
                e.Cancel = True
            Case 2
                formPosSub(2)
        End Select
    End Sub

    ''' <summary>
    ''' An enabled SaveBtn is the sign that a record is being edited. Without one, it returns 2 and
    ''' shows no prompt.
    ''' </summary>
    Private Function DataSaveCheckFunc() As Integer

        Dim reply As Microsoft.VisualBasic.MsgBoxResult
        Dim msg As String

        If SaveBtn.Enabled = True Then

            '編集モードであることを確認
            msg = "入力したデータが失われる可能性があります。" & vbCrLf
            msg = msg & "キャンセルしてもいいですか？"
            reply = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName)
            If reply = MsgBoxResult.Yes Then


                'データセーブ
                DataSaveEngineSub()
                Return 0

            Else

                Return 1

            End If
        Else

            Return 2

        End If

    End Function

    Private Sub ImageLoadSub()
        ' Each index matches the digit the image shows, so nCircleImg(n) is drawn for a dial value
        ' n.
        nCircleImg(0) = My.Resources.H0
        nCircleImg(1) = My.Resources.H1
        nCircleImg(2) = My.Resources.H2
        nCircleImg(3) = My.Resources.H3
        nCircleImg(4) = My.Resources.H4
        nCircleImg(5) = My.Resources.H5
        nCircleImg(6) = My.Resources.H6
        nCircleImg(7) = My.Resources.H7
        nCircleImg(8) = My.Resources.H8
        nCircleImg(9) = My.Resources.H9

        ' Timer2_Tick only shows frames 1 to 4 of the handle images.
        handleImg(0) = My.Resources.handle1
        handleImg(1) = My.Resources.handle2
        handleImg(2) = My.Resources.handle3
        handleImg(3) = My.Resources.handle4
        handleImg(4) = My.Resources.handle5

    End Sub
    Private Sub controlArrayDefineSub()

        'リンクラベル
        LinkLabel3(0) = LinkLabel3_0
        LinkLabel3(1) = LinkLabel3_1
        LinkLabel3(2) = LinkLabel3_2

        linkBtn3(0) = linkBtn3_0
        linkBtn3(1) = linkBtn3_1
        linkBtn3(2) = linkBtn3_2

    End Sub
    ''' <summary>
    ''' A para of 1 restores the settings and 2 saves them. Left and Top default to 100, and Height
    ''' and Width default to the current size.
    ''' </summary>
    Private Sub formPosSub(ByRef para As Integer)

        Select Case para
            Case 1
                'フォームの位置とサイズの復元
                Me.Left = CInt(GetSetting("BelneRix.NP", "Startup", "Left", CStr(100)))
                Me.Top = CInt(GetSetting("BelneRix.NP", "Startup", "Top", CStr(100)))
                ' CShort limits the stored size to the Int16 range before it is assigned.
                Me.Height = CShort(GetSetting("BelneRix.NP", "Startup", "Height", CStr(Me.Height)))
                Me.Width = CShort(GetSetting("BelneRix.NP", "Startup", "Width", CStr(Me.Width)))

            Case 2
                'フォームの位置とサイズの記録
                If Me.WindowState = FormWindowState.Normal Then
                    SaveSetting("BelneRix.NP", "Startup", "Left", CStr(Me.Left))
                    SaveSetting("BelneRix.NP", "Startup", "Top", CStr(Me.Top))
                    SaveSetting("BelneRix.NP", "Startup", "Height", CStr(Me.Height))
                    SaveSetting("BelneRix.NP", "Startup", "Width", CStr(Me.Width))
                End If
                ' Guidance is written as True on every save, even when the window is not in the
                ' Normal state.
                SaveSetting("BelneRix.NP", "Startup", "Guidance", CStr(True))

        End Select

    End Sub
    Private Sub DBInitSub()

        'データベースが存在しない場合は
        '指定されたパスにフォルダを作成し、元のデータベースを配置する
        Dim SourceFile As String = Application.StartupPath & "\" & "IDPasswordFileNP_org.mdb"
        ' When the database file is missing, the template mdb from the startup folder is copied
        ' into IDPasswordFolder, and the folder is created first if needed.
        If Not File.Exists(IDPasswordFile) Then
            '展開先フォルダ存在確認
            Try
                If Not Directory.Exists(IDPasswordFolder) Then Directory.CreateDirectory(IDPasswordFolder)
                File.Copy(SourceFile, IDPasswordFile, True)
            Catch ex As Exception
                MsgBox("データベースを初期化できないため処理を継続できません" & vbCrLf & SourceFile & vbCrLf & IDPasswordFolder, , My.Application.Info.ProductName)
                ' It returns before oleCn is assigned, so no connection string is set on this
                ' path.
                Me.Close()
                Exit Sub
            End Try


        End If

        ' Only the connection string is set here; the connection is not opened.
        oleCn = New OleDbConnection
        oleCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                    "Data Source=" & IDPasswordFile & ";" & _
                                    "Persist Security Info=False"


    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked


        dialResetSub()
    End Sub
    Private Sub Image1_MouseUp(sender As Object, e As MouseEventArgs) Handles Image1_0.MouseUp, Image1_1.MouseUp, Image1_2.MouseUp

        'イベントの発火元を特定する
        Dim i As Integer = CInt(sender.name.ToString.Substring(sender.name.ToString.Length - 1, 1))

        '左右のマウスボタンが混在している？
        If e.Button = MouseButtons.Left And dialDirection(i) = "R" Or e.Button = MouseButtons.Right And dialDirection(i) = "L" Then
            'リセットして、アラート
            MsgBox("左右のマウスボタンが混在しています", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, My.Application.Info.ProductName)
            dialResetSub()
            Exit Sub
        End If

        ' The value is capped at 9, so a tenth click on a dial is ignored. E.g. three left clicks
        ' on dial 0 give direction "L", value 3, image H3 and the label "左ｸﾘｯｸで3".
        If dialValue(i) < 9 Then
            ' Any button other than Left is recorded as "R".
            dialDirection(i) = CStr(IIf(e.Button = MouseButtons.Left, "L", "R"))
            dialValue(i) += 1

            Select Case i
                Case 0
                    Image1_0.Image = nCircleImg(dialValue(0))
                    Label3_0.Text = IIf(e.Button = MouseButtons.Left, "左ｸﾘｯｸで", "右ｸﾘｯｸで") & dialValue(0)
                Case 1
                    Image1_1.Image = nCircleImg(dialValue(1))
                    Label3_1.Text = IIf(e.Button = MouseButtons.Left, "左ｸﾘｯｸで", "右ｸﾘｯｸで") & dialValue(1)
                Case 2
                    Image1_2.Image = nCircleImg(dialValue(2))
                    Label3_2.Text = IIf(e.Button = MouseButtons.Left, "左ｸﾘｯｸで", "右ｸﾘｯｸで") & dialValue(2)
            End Select

            Me.ControlBox = True
        End If


    End Sub
    Private Sub Image5_Click(sender As Object, e As EventArgs) Handles Image5.Click

        '開錠キー設定されている？
        Dim keyMismatch As Boolean = False
        ' With keyLockSw 0 (no key set), the lock opens only if every dial is untouched. With 1,
        ' all three directions and values must match keyRL and keyValue. Any other value leaves
        ' keyMismatch False.
        Select Case keyLockSw
            Case 0
                If dialDirection(0) <> "" Then
                    keyMismatch = True
                End If
                If dialDirection(1) <> "" Then
                    keyMismatch = True
                End If
                If dialDirection(2) <> "" Then
                    keyMismatch = True
                End If

            Case 1
                '設定済みの場合は、設定値と完全に一致する場合に成功
                If dialDirection(0) <> keyRL(0) Then
                    keyMismatch = True
                End If
                If dialDirection(1) <> keyRL(1) Then
                    keyMismatch = True
                End If
                If dialDirection(2) <> keyRL(2) Then
                    keyMismatch = True
                End If
                If dialValue(0) <> keyValue(0) Then
                    keyMismatch = True
                End If
                If dialValue(1) <> keyValue(1) Then
                    keyMismatch = True
                End If
                If dialValue(2) <> keyValue(2) Then
                    keyMismatch = True
                End If

        End Select

        If keyMismatch Then
            MsgBox("開錠キーが正しくありません", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, My.Application.Info.ProductName)
            dialResetSub()
            Exit Sub

        End If

        'メイン領域表示
        SplitContainer1.Visible = True
        Image7.Visible = False
        TreeView1.Enabled = True


        '開錠アニメーション
        animeCtr = 0
        Timer2.Interval = 150
        Timer2.Enabled = True

    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        animeCtr += 1

        ' Ticks 1 to 4 show the handle frames. Tick 5 stops this timer and hands over to Timer1's
        ' panel slide at 20 ms.
        Select Case animeCtr
            Case 1 To 4
                Image5.Image = handleImg(animeCtr)

            Case 5
                Timer2.Enabled = False
                Timer1.Interval = 20
                Timer1.Enabled = True

        End Select


    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Each tick narrows the panel by 60 and moves it right by 60, so its right edge stays
        ' fixed. E.g. width 400 runs 340, 280 … 40, then 40−60 = −20 stops the timer and opens the
        ' gate.
        Dim wk As Integer = Panel1.Width - 60
        If wk > 0 Then
            Panel1.Width = wk
            Panel1.Left = Panel1.Left + 60
        Else
            Timer1.Enabled = False
            GateOpenSub()
            TreeView1.Focus()

        End If

    End Sub
    Private Sub GateOpenSub()

        Panel1.Visible = False

        ' DoEvents lets the hidden panel repaint before the slower tree and input setup runs.
        Application.DoEvents()

        MenuStrip1.Enabled = True
        mnPrint.Enabled = True
        mnPreview.Enabled = True
        mnExport.Enabled = True

        'データ保存区分をルートに
        BunruiSave = "ROOT"

        'TreeViewの初期化
        TreeviewInitSub()

        '入力領域初期化
        InputAreaInitSub()

    End Sub
    ''' <summary>
    ''' Puts all three dials back to no direction and value 0. Both the mixed-button check and the
    ''' key comparison depend on this reset.
    ''' </summary>
    Private Sub dialResetSub()  'ダイヤル初期化

        'ダイアルの入力をクリア
        dialDirection(0) = ""
        dialDirection(1) = ""
        dialDirection(2) = ""
        dialValue(0) = 0
        dialValue(1) = 0
        dialValue(2) = 0

        Label3_0.Text = ""
        Label3_1.Text = ""
        Label3_2.Text = ""

        Image1_0.Image = nCircleImg(0)
        Image1_1.Image = nCircleImg(0)
        Image1_2.Image = nCircleImg(0)

    End Sub

    Private Sub TreeView1_NodeMouseClick_Left(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If e.Button = MouseButtons.Left Then
            '左クリック時
            Select Case (e.Node.Tag.ToString.Substring(0, 4))

                Case "root"
                    BunruiSave = "ROOT"
                    mnPrint.Enabled = True
                    mnPreview.Enabled = True
                    mnExport.Enabled = True

                Case "fold"
                    ' A folder's display text becomes the save category.
                    BunruiSave = e.Node.Text        '現在選択中のフォルダ名を保存
                    e.Node.Expand()                 'フォルダは開く

                    GroupBox1.Visible = False
                    mnPrint.Enabled = True
                    mnPreview.Enabled = True
                    mnExport.Enabled = True

                Case "file"
                    '編集モード
                    SyoriSw = 2

                    'Tagの形式: file/キー/分類
                    Dim strArray As String() = e.Node.Tag.ToString.Split({"/"c})

                    'キー保存
                    KeySave = strArray(1)
                    BunruiSave = strArray(2)

                    'コンボボックスセットアップ
                    comboBoxSetSub()

                    'データ表示
                    inputAreaEditSub(e.Node.Text)

                    GroupBox1.Visible = True
                    ' Save and Cancel start disabled, so a record that was only shown is not
                    ' treated as edited by DataSaveCheckFunc.
                    CancelBtn.Enabled = False
                    SaveBtn.Enabled = False

                    ' Print, preview and export stay disabled while a single record is shown, and
                    ' are enabled again by clicking the root or a folder.
                    mnPrint.Enabled = False
                    mnPreview.Enabled = False
                    mnExport.Enabled = False

            End Select
        End If
    End Sub

End Class
