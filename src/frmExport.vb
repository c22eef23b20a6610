' Exports the rows of one category (the value of BunruiSave) from IDPasswordtbl into a Shift_JIS
' tab-separated text file, and can then open that file in its associated program. The user first
' picks a target with the browse button, which stores the full path in fileName and enables the
' export button. Export runs ExportSub, which validates the name and calls doDownload. Only a
' successful export enables the editor button, and fileName is the state shared by browsing,
' exporting and opening.
Imports System.Text
Imports TALNOREL_ClassLibrary


Public Class frmExport

    ''' <summary>
    ''' Holds the full path chosen in the dialog; TextBox1 may show a shortened form of it, so the
    ''' file is written and opened from this field.
    ''' </summary>
    Dim fileName As String       '保存するファイル名

    '-------------------------------------------------------------------
    'ロード時
    '
    '-------------------------------------------------------------------
    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        fileName = ""

        TextBox1.Text = ""

        '背景色設定
        TextBox1.BackColor = Color.White


        Label3.Text = "「" & BunruiSave & "」のデータをタブ区切りでエクスポートします"


        ' Both actions start disabled, so exporting needs a chosen file and opening needs a
        ' finished export.
        tsExport.Enabled = False

        tsEditor.Enabled = False

    End Sub


    '----------------------------------------------------------------------
    'フォーム上の描画時
    '
    '----------------------------------------------------------------------
    Private Sub frmExport_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        '---グラデーション処理
        Dim Gradation As Gradation = New Gradation
        Gradation.ControlGradation(Me, e.Graphics, BaseColor, BaseLightColor, SystemColors.Control, 3)
        Gradation = Nothing
    End Sub


    'ツールストリップがクリックされた時
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim btn As String = e.ClickedItem.Name

        If btn = "tsExit" Then
            Me.Close()
        ElseIf btn = "tsExport" Then
            ' The button shows as checked only while the synchronous call runs.
            tsExport.Checked = True
            ExportSub()
            tsExport.Checked = False
        ElseIf btn = "tsEditor" Then
            tsEditor.Checked = True
            EditorSub()
            tsEditor.Checked = False
        End If

    End Sub


    '参照ボタン押下時
    Private Sub sansyoBtn_Click(sender As Object, e As EventArgs) Handles sansyoBtn.Click

        Using ofd As New OpenFileDialog()
            ofd.AddExtension = True
            ' The existence checks are off so that a new file name that does not exist yet can be
            ' entered.
            ofd.CheckFileExists = False
            ofd.CheckPathExists = False
            ofd.Filter = "すべてのファイル (*.*)|*.*|テキストファイル (*.txt)|*.txt"
            ofd.FilterIndex = 2
            ofd.InitialDirectory = ""
            ofd.Multiselect = False
            ofd.ReadOnlyChecked = False

            If (ofd.ShowDialog()) = Windows.Forms.DialogResult.OK Then
                fileName = ofd.FileName

                Dim path As CompactPath = New CompactPath(fileName, TextBox1, Me)
                TextBox1.Text = path.CompactPathStringPro
                path = Nothing

                ' The tooltip carries the full path, since the box shows the string CompactPath
                ' returns.
                ToolTip1.SetToolTip(TextBox1, fileName)
                tsExport.Enabled = True
            End If
        End Using

    End Sub


    Private Sub ExportSub()
        If TextBox1.Text = "" Then
            MsgBox("エクスポート先のファイル名を指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Exit Sub
        End If

        If System.IO.Path.GetExtension(TextBox1.Text).ToLower <> ".txt" Then
            MsgBox("拡張子として'txt'を指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Exit Sub
        End If

        ' The editor button is disabled before exporting, so a failed export leaves it off even if
        ' an earlier export succeeded.
        tsEditor.Enabled = False

        If doDownload() Then
            tsEditor.Enabled = True
        End If
        'タブ区切りのテキストファイルとしてエクスポートする
    End Sub


    'タブ区切りのテキストファイルとしてエクスポート処理
    Private Function doDownload() As Boolean

        Dim sw As System.IO.StreamWriter = Nothing
        Try
            Dim cnt As Integer = 0

            ' False makes the writer overwrite any existing file instead of appending to it.
            sw = New System.IO.StreamWriter(fileName, False, System.Text.Encoding.GetEncoding("SHIFT_JIS"))

            ' The category is bound as a positional OleDb parameter. Rows whose 名称 is empty are
            ' skipped, and the output is sorted by 名称.
            Dim WSql As String = "SELECT * FROM IDPasswordtbl WHERE 分類=?" & _
                " AND 名称<>''" & _
                " ORDER BY 名称 ASC"

            Dim adp As New OleDb.OleDbDataAdapter(WSql, oleCn)
            adp.SelectCommand.Parameters.AddWithValue("?", BunruiSave)
            Dim dts As New DataSet("dataset")

            adp.Fill(dts, "dtSetTable")

            Dim table As DataTable = dts.Tables("dtSetTable")

            For i As Integer = 0 To table.Rows.Count - 1
                Dim dr As DataRow = table.Rows(i)

                ' Each row becomes ten tab-separated fields. Nullable text columns pass through
                ' DBNullConv, ID and password1 pass through IDEncrypt and PWDEncrypt2, and 登録日 is
                ' written as a two-digit year, month and day, for example 24/03/05.
                sw.WriteLine(dr("名称") & vbTab & DBNullConv(dr("URL")) & vbTab & _
                             DBNullConv(dr("ID名")) & vbTab & IDEncrypt(dr("ID")) & vbTab & _
                             DBNullConv(dr("Password名")) & vbTab & PWDEncrypt2(dr("password1")) & vbTab & _
                             DBNullConv(dr("Link1")) & vbTab & DBNullConv(dr("Link2")) & vbTab & _
                             DBNullConv(dr("Link3")) & vbTab & CDate(dr("登録日")).ToString("yy/MM/dd"))
                cnt = cnt + 1
            Next i

            adp.Dispose()
            dts.Dispose()
            sw.Close()


            MsgBox(cnt & "件のデータを出力しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)

            Return True

        Catch ex As Exception
            ' Closes any partly written file before the error text is shown.
            If sw IsNot Nothing Then sw.Close()
            MsgBox("異常が発生したため処理を続行できませんでした。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Return False
        End Try

    End Function

    'エディタでひらく
    Private Sub EditorSub()
        If TextBox1.Text = "" Then
            Exit Sub
        End If

        Try
            ' Starts the file through the shell, so whatever program is associated with its
            ' extension opens it.
            System.Diagnostics.Process.Start(fileName)
        Catch ex As Exception
            MsgBox("何らかの理由によりエディタを起動することができません" & vbCrLf & vbCrLf & TextBox1.Text & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try

    End Sub

End Class
