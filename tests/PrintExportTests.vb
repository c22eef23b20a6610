Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' Tests of printing, print preview, page setup and export, each driving Form1 through its menu
''' items while the Dialogs queue answers every modal window those items open.
''' </summary>
Public Class PrintExportTests
    Inherits VaultTest

    ''' <summary>
    ''' Reads Form1's private printString field by reflection, so the tests check the text that
    ''' print and preview work from rather than rendered pages.
    ''' </summary>
    Private Function PrintText() As String
        Return CStr(GetType(Form1).GetField("printString", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form))
    End Function

    ''' <summary>
    ''' Clicks the node as a left mouse click does; Node searches only the children of the tree's
    ''' first node, so the name must be a category directly under the root, and an unknown name
    ''' passes Nothing to the click.
    ''' </summary>
    Private Sub SelectCategory(name As String)
        NodeClick(Form.TreeView1, Node(Form.TreeView1, name), MouseButtons.Left)
    End Sub

    <Test>
    Public Sub PrintingMakesAPdfOfTheCategorysEntries()
        ' The output folder comes from the CUPS_PDF_DIR environment variable; counting its files
        ' first lets the last check see a new one, and a missing folder counts as zero.
        Dim pdfDir = Environment.GetEnvironmentVariable("CUPS_PDF_DIR")
        Dim before = If(Directory.Exists(pdfDir), Directory.GetFiles(pdfDir).Length, 0)
        OpenWithData()
        SelectCategory("銀行")
        ' The print dialog is accepted, so printing goes on to the printer instead of stopping at
        ' the dialog.
        Dialogs.OnNext(Sub(f) Dialogs.PressField(Dialogs.Owner(Of PrintDialog)(f), "accept_button"))
        MenuClick(Form.mnPrint)
        Pump()
        Dim text = PrintText()
        ' The text opens with the category name between ■ marks and a －－ line; each entry is a
        ' numbered block of label, tab, full-width space and value, closed by another －－ line.
        Assert.That(text, Does.StartWith("■銀行■" & vbLf & "－－"))
        ' For the seeded あおぞら row, empty notes leave only the full-width space, the date
        ' 2024-05-01 00:00:00 shows as 24/05/01, and the encoded password pw2 comes out decoded.
        Assert.That(text, Does.Contain("（１）ＩＤ名" & vbTab & "　あおぞら" & vbLf & "（２）ＵＲＬ" & vbTab & "　http://example.jp/" & vbLf &
                                       "（３）ＩＤ" & vbTab & "　jiro" & vbLf & "（４）パスワード" & vbTab & "　pw2" & vbLf &
                                       "（５）補足事項" & vbTab & "　" & vbLf & "（６）登録日" & vbTab & "　24/05/01" & vbLf &
                                       "（７）添付ファィル" & vbTab & "　/doc/a.txt" & vbLf & "－－"))
        ' Notes of several lines put each later line on its own line after a full-width space, so
        ' みずほ's CRLF-separated notes become two lines.
        Assert.That(text, Does.Contain("（５）補足事項" & vbTab & "　1行目" & vbLf & "　2行目" & vbLf))
        ' A second attachment follows the first on its own indented line before the closing －－.
        Assert.That(text, Does.Contain("　/doc/a.txt" & vbLf & "　/doc/b.txt" & vbLf & "－－"))
        ' みずほ was seeded first and has the lower key, yet あおぞら is printed before it.
        Assert.That(text.IndexOf("あおぞら"), Iz.LessThan(text.IndexOf("みずほ")))
        Assert.That(Dialogs.Texts, Iz.Empty)
        ' Pump waits up to ten seconds, because the print queue writes its file after the menu
        ' call has returned.
        Assert.That(Pump(Function() Directory.Exists(pdfDir) AndAlso Directory.GetFiles(pdfDir).Length > before), "no PDF came out of the print queue")
    End Sub

    <Test>
    Public Sub PreviewBreaksPagesAndMasksPasswords()
        ' The switch is saved before ShowGate, whose RegistryGetSub reads the settings, so
        ' password masking is on for this form.
        SaveSetting("BelneRix.NP", "Startup", "pwMaskSw", "1")
        ShowGate()
        ' Thirty entries, 項目10 to 項目39, in one category make the text long enough for more than
        ' two pages.
        For i = 10 To 39
            Seed("2405010000" & i, "メール", "項目" & i, "id" & i, "pw" & i, "メモ")
        Next
        Click(Form.Image5)
        Pump(Function() Form.TreeView1.Visible)
        SelectCategory("メール")
        Dim ends As New List(Of Integer)
        Dim more As New List(Of Boolean)
        ' For each page, the handler records the private printPosition and whether another page is
        ' asked for.
        AddHandler Form.PrintDocument1.PrintPage, Sub(s, e)
                                                      ends.Add(CInt(GetType(Form1).GetField("printPosition", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form)))
                                                      more.Add(e.HasMorePages)
                                                  End Sub
        ' The preview window is held open until a page reports no more pages, so every page is
        ' laid out before it is closed.
        Dialogs.OnNext(Sub(f)
                           Pump(Function() more.Count > 0 AndAlso Not more.Last())
                           f.Close()
                       End Sub)
        MenuClick(Form.mnPreview)
        Pump()
        ' More than two pages, every page but the last asking for another, each ending at a later
        ' position and the last at the text's length: the pages cover the whole text with no page
        ' repeated.
        Assert.That(more.Count, Iz.GreaterThan(2))
        Assert.That(more.Take(more.Count - 1), Has.All.True)
        Assert.That(ends, Iz.Ordered.Ascending)
        Assert.That(ends.Distinct().Count(), Iz.EqualTo(ends.Count))
        Assert.That(ends.Last(), Iz.EqualTo(PrintText().Length))
        ' The mask is ten asterisks whatever the password's length; pw10 has only four characters.
        Assert.That(PrintText(), Does.Contain("（４）パスワード" & vbTab & "　**********" & vbLf))
        ' pw1 is a prefix of pw10 to pw19, so this one check covers ten of the passwords.
        Assert.That(PrintText(), Does.Not.Contain("pw1"))
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    <Test>
    Public Sub PageSetupKeepsAcceptedMarginsAndCancelKeepsTheOldOnes()
        OpenVault()
        Dim shown As New List(Of Integer)
        ' setup records the left margin the dialog shows, types a new one when left is given, and
        ' presses the named button.
        Dim setup = Sub(left As String, button As String)
                        Dialogs.OnNext(Sub(f)
                                           Dim psd = Dialogs.Owner(Of PageSetupDialog)(f)
                                           shown.Add(psd.PageSettings.Margins.Left)
                                           If left IsNot Nothing Then CType(Dialogs.Field(psd, "textbox_left"), TextBox).Text = left
                                           Dialogs.PressField(psd, button)
                                       End Sub)
                        MenuClick(Form.mnPageSet)
                        Pump()
                    End Sub
        setup("30", "button_ok")
        ' Only a difference from the first shown 100 is checked, not equality with the typed 30.
        Dim accepted = CInt(GetType(Form1).GetField("marginLeft", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form))
        Assert.That(accepted, Iz.Not.EqualTo(100))
        setup("5", "button_cancel")
        setup(Nothing, "button_cancel")
        ' The second dialog shows the accepted value; a cancel, with or without a typed 5, leaves
        ' the third showing it again.
        Assert.That(shown, Iz.EqualTo({100, accepted, accepted}))
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    ' Opens エクスポート and hands the dialog to the action, which ends it.
    Private Sub Export(action As Action(Of frmExport))
        ' The action is queued before the menu click, because the click opens the export form
        ' modally and returns only after it closes.
        Dialogs.OnNext(Sub(f) action(CType(f, frmExport)))
        MenuClick(Form.mnExport)
        Pump()
    End Sub

    ' 参照 chooses this file in the file dialog.
    Private Sub ChooseFile(dialog As frmExport, file As String)
        ' The file answer is queued before 参照 is pressed for the same reason.
        Dialogs.PickFile(file)
        dialog.sansyoBtn.PerformClick()
    End Sub

    <Test>
    Public Sub ExportWritesTheCategoryAsTabSeparatedShiftJis()
        OpenWithData()
        SelectCategory("銀行")
        ' A long folder name makes a path that TextBox1 shows shortened with "...".
        Dim folder = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid().ToString("N"), "とても長いフォルダの名前がここに続きます")
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, "銀行.txt")
        ' state collects the shown path before export and the editor button's state after it, as
        ' "path|enabled".
        Dim state As String = ""
        Export(Sub(d)
                   ChooseFile(d, file)
                   state = d.TextBox1.Text
                   MenuClick(d.tsExport)
                   state &= "|" & d.tsEditor.Enabled
                   MenuClick(d.tsExit)
               End Sub)
        Assert.That(state, Does.Contain("...").And.EndsWith("銀行.txt|True"))
        ' The seeded 銀行 row with an empty name is not counted, so only two rows are reported.
        Assert.That(Dialogs.Texts, Iz.EqualTo({"2件のデータを出力しました"}))
        ' Fields are name, URL, ID label, ID, password label, password, two attachment paths, an
        ' empty field and a yy/MM/dd date; the notes of みずほ appear nowhere, passwords come out
        ' decoded and あおぞら comes first.
        Assert.That(IO.File.ReadAllLines(file, Text.Encoding.GetEncoding("SHIFT_JIS")), Iz.EqualTo({
            String.Join(vbTab, "あおぞら", "http://example.jp/", "ＩＤ", "jiro", "パスワード", "pw2", "/doc/a.txt", "", "", "24/05/01"),
            String.Join(vbTab, "みずほ", "http://example.jp/", "ＩＤ", "taro", "パスワード", "pa+ss(1)", "/doc/a.txt", "/doc/b.txt", "", "24/05/01")}))
    End Sub

    <Test>
    Public Sub ExportRefusesANameThatIsNotTxt()
        OpenWithData()
        SelectCategory("銀行")
        Dim file = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid().ToString("N") & ".csv")
        ' editor starts True, so a False afterwards shows the button was read as disabled.
        Dim editor As Boolean = True
        Export(Sub(d)
                   ChooseFile(d, file)
                   MenuClick(d.tsExport)
                   editor = d.tsEditor.Enabled
                   MenuClick(d.tsExit)
               End Sub)
        Assert.That(Dialogs.Texts, Iz.EqualTo({"拡張子として'txt'を指定して下さい"}))
        ' The refusal writes no file, and the editor button stays disabled.
        Assert.That(IO.File.Exists(file), Iz.False)
        Assert.That(editor, Iz.False)
    End Sub
End Class
