' Builds a text report of the stored records for the current category and prints it through
' PrintDocument1, splitting it into pages. It also handles page setup and the form's tooltips.
' PrintSub calls PrintEditSub to fill printString, resets printFont and printPosition, and then
' shows the print dialog. PrintDocument1_PrintPage then consumes printString from printPosition,
' one page per call. printString, printPosition and printFont are shared fields that carry state
' between pages, so printPosition must be 0 before each new print job.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '印刷用関数群

    Private Sub PrintSub()
        'フォントを指定する
        Call PrintEditSub()
        ' The previous font is disposed before a new one replaces it, so each print job holds only
        ' one font object.
        If printFont IsNot Nothing Then printFont.Dispose()
        printFont = New Font("メイリオ", 9, FontStyle.Regular)
        ' Zero makes PrintPage start at the first character and normalize line breaks once, on the
        ' first page only.
        printPosition = 0

        ' psd is disposed when the block ends, whether or not printing succeeded.
        Using psd As New System.Windows.Forms.PrintDialog
            Try
                PageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings
                psd.Document = PrintDocument1
                psd.UseEXDialog = True

                psd.AllowPrintToFile = True
                psd.AllowSelection = True
                psd.AllowSomePages = True
                psd.ShowHelp = True

                ' Print raises PrintPage once per page until HasMorePages is False; cancelling the
                ' dialog prints nothing.
                If (psd.ShowDialog() = DialogResult.OK) Then
                    '印刷の実行
                    PrintDocument1.Print()
                End If
            Catch ex As Exception
                ' Any exception from the dialog or from drawing pages is shown with its full
                ' ToString text, including the stack trace, and printing stops.
                MsgBox("印刷中に異常が発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Margins are kept in the four fields between calls and loaded into the dialog before it
    ''' opens. Form1_Load sets them to 100; they change only when a dialog is accepted.
    ''' </summary>
    Private Sub PageSetSub()

        Try
            PageSetupDialog1.Document = PrintDocument1

            PageSetupDialog1.AllowMargins = True
            PageSetupDialog1.AllowOrientation = True
            PageSetupDialog1.AllowPaper = True
            PageSetupDialog1.AllowPrinter = True
            PageSetupDialog1.ShowHelp = True

            ' Loading the stored values first makes the dialog open with the margins last accepted
            ' rather than the printer's defaults.
            PageSetupDialog1.PageSettings.Margins.Top = marginTop
            PageSetupDialog1.PageSettings.Margins.Bottom = marginBottom
            PageSetupDialog1.PageSettings.Margins.Left = marginLeft
            PageSetupDialog1.PageSettings.Margins.Right = marginRight

            '[ページ設定]ダイアログを表示する
            If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
                ' In metric regions each margin is scaled by 2.54 and rounded to a multiple of 10;
                ' for example, a returned 39 becomes CInt(39 * 2.54 / 10) * 10 = CInt(9.906) * 10
                ' = 100.
                If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
                    'ページ設定ダイアログでは、フィートでなくセンチメートル単位が変更されるため、強制的に変更する
                    PageSetupDialog1.PageSettings.Margins.Top = CInt(PageSetupDialog1.PageSettings.Margins.Top * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Bottom = CInt(PageSetupDialog1.PageSettings.Margins.Bottom * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Left = CInt(PageSetupDialog1.PageSettings.Margins.Left * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Right = CInt(PageSetupDialog1.PageSettings.Margins.Right * 2.54 / 10) * 10
                End If
                ' The fields change only on OK, so cancelling the dialog keeps the previous
                ' margins.
                marginLeft = PageSetupDialog1.PageSettings.Margins.Left
                marginRight = PageSetupDialog1.PageSettings.Margins.Right
                marginTop = PageSetupDialog1.PageSettings.Margins.Top
                marginBottom = PageSetupDialog1.PageSettings.Margins.Bottom
            End If
        Catch ex As Exception
            MsgBox("プリンタ設定中に異常が発生しました。" & vbCrLf & ex.Message & vbCrLf & ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try

    End Sub
    '前回入力内容のプリントアウト用文字列抽出
    Private Sub PrintEditSub()

        'レポートで使用する文字列を表示する
        printString = "■" & BunruiSave & "■" & vbCrLf
        printString = printString & "－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－" & vbCrLf
        ' The OleDb provider binds ? placeholders by position, so the parameter name below is not
        ' matched; rows with an empty 名称 are skipped and the rest are sorted by name.
        Dim adp As New OleDb.OleDbDataAdapter("SELECT * FROM IDPasswordtbl WHERE 分類=? AND 名称<>'' ORDER BY 名称 ASC", oleCn)
        ' A Nothing category is sent as an empty string instead of a null, so the equality test
        ' can still match rows.
        adp.SelectCommand.Parameters.AddWithValue("@Bunrui", If(BunruiSave, ""))
        Dim dts As New DataSet("dataset")
        adp.Fill(dts, "dtSetTable")
        Dim tbl1 As DataTable = dts.Tables("dtSetTable")
        ' Each row adds seven numbered items followed by a separator line; with no rows the report
        ' holds only the heading and one separator.
        For i = 0 To tbl1.Rows.Count - 1
            Dim dr1 As DataRow = tbl1.Rows(i)
            printString = printString & "（１）ＩＤ名" & vbTab
            printString = printString & "　" & dr1.Item("名称") & vbCrLf
            printString = printString & "（２）ＵＲＬ" & vbTab
            printString = printString & "　" & DBNullConv(dr1.Item("URL")) & vbCrLf
            printString = printString & "（３）" & DBNullConv(dr1.Item("ID名")) & vbTab
            ' The ID and password are written through IDEncrypt and PWDEncrypt2, not as the raw
            ' column values.
            printString = printString & "　" & IDEncrypt(dr1.Item("ID")) & vbCrLf
            printString = printString & "（４）" & DBNullConv(dr1.Item("Password名")) & vbTab
            printString = printString & "　" & PWDEncrypt2(dr1.Item("password1")) & vbCrLf
            printString = printString & "（５）補足事項" & vbTab
            ' Replacing each CRLF with CRLF plus a full-width space indents the note's
            ' continuation lines to match its first line.
            printString = printString & "　" & Replace(DBNullConv(dr1.Item("補足事項")), vbCrLf, vbCrLf & "　") & vbCrLf
            printString = printString & "（６）登録日" & vbTab
            ' Unlike the other columns, this one is not passed through DBNullConv, so each row
            ' must hold a value that CDate accepts.
            printString = printString & "　" & CDate(dr1.Item("登録日")).ToString("yy/MM/dd") & vbCrLf
            printString = printString & "（７）添付ファィル" & vbTab
            printString = printString & "　" & DBNullConv(dr1.Item("Link1")) & vbCrLf
            ' Link1 is always printed, even when empty; Link2 and Link3 add lines only when they
            ' hold text.
            If DBNullConv(dr1.Item("Link2")) <> "" Then
                printString = printString & "　" & DBNullConv(dr1.Item("Link2")) & vbCrLf
            End If
            If DBNullConv(dr1.Item("Link3")) <> "" Then
                printString = printString & "　" & DBNullConv(dr1.Item("Link3")) & vbCrLf
            End If
            printString = printString & "－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－" & vbCrLf
        Next
        adp.Dispose()
        dts.Dispose()
    End Sub
    ''' <summary>
    ''' Each call draws as many lines as fit inside the margin bounds, starting at printPosition. It
    ''' leaves printPosition at the first unprinted character for the next call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim lineOffset As Integer = 0 '現在印刷しているページの縦位置
        Dim lineString As String '印刷されるひとつながりの文字列
        Dim leftPosition As Integer = e.MarginBounds.Left '印刷開始位置（横）
        Dim topPosition As Integer = e.MarginBounds.Top '印刷開始位置（縦）
        ''印刷を開始する位置の指定
        If printPosition = 0 Then
            ' Turning CRLF and lone CR into LF lets the loop below treat a single LF as the only
            ' line break.
            printString = printString.Replace(vbCrLf, vbLf)
            printString = printString.Replace(vbCr, vbLf)
        End If

        Dim inHeight As Single

        ' A new line starts only while another printFont.Height still fits in the margin height
        ' and text remains.
        While lineOffset + printFont.Height <= e.MarginBounds.Height AndAlso printPosition < printString.Length
            lineString = "" '一行の文字列を初期化する
            'e.MarginBounds.Widthを超える長さを探す
            While (printPosition < printString.Length)
                ' The LF is consumed but not drawn, which ends the current line.
                If (printString(printPosition) = vbLf) Then
                    printPosition += 1
                    Exit While
                ElseIf (e.Graphics.MeasureString(lineString & printString(printPosition), printFont).Width > e.MarginBounds.Width) Then
                    Exit While
                End If
                lineString += printString(printPosition)
                printPosition += 1
            End While
            e.Graphics.DrawString(lineString, printFont, Brushes.Black, leftPosition, topPosition + lineOffset)
            inHeight = printFont.GetHeight(e.Graphics)
            ' Line spacing is the font height plus 5 units, rounded to an integer; for a height of
            ' 15.96 the offset grows by CInt(20.96) = 21.
            lineOffset = CInt(lineOffset + inHeight + 5.0F)

        End While
        'まだ印刷する文字列が残っているか調べる
        e.HasMorePages = IIf(printPosition >= printString.Length, False, True)
    End Sub
    Private Sub toolTipTextSub()
        ToolTip1.SetToolTip(Image1_0, "マウスの左または右ボタンで所定の回数だけクリックします")
        ' Image1_1 and Image1_2 copy their text from Image1_0, so Image1_0 must be set first.
        ToolTip1.SetToolTip(Image1_1, ToolTip1.GetToolTip(Image1_0))
        ToolTip1.SetToolTip(Image1_2, ToolTip1.GetToolTip(Image1_0))
        ToolTip1.SetToolTip(Image5, "クリックすると扉が開きます")
        ToolTip1.SetToolTip(LinkLabel2, "上のダイヤルを初期状態に戻します")
        ToolTip1.SetToolTip(IDCopyBtn, "IDに相当するデータをクリップボードにコピーします")
        ToolTip1.SetToolTip(PWDCopyBtn, "パスワードに相当するデータをクリップボードにコピーします")
        ToolTip1.SetToolTip(PasteBtn, "ID相当データとパスワード相当データを最上位のWebページに貼り付けます")
        ToolTip1.SetToolTip(CancelBtn, "入力データを無視します")
        ToolTip1.SetToolTip(SaveBtn, "入力データを保存します")
    End Sub

End Class
