''' <summary>
''' Runs the main form against shell scripts named xdg-open and xdotool that append each call to a
''' log, and checks that opening help, links, attachments and an exported file, and pasting an ID
''' and password, reach the desktop as the expected commands. RecordingTools puts those scripts
''' first on PATH before every test and RestorePath restores it afterwards. Logged polls until the
''' log holds the expected number of lines, because opened files are launched without waiting.
''' Dialogs is told how to answer a modal dialog before the click that opens it.
''' </summary>
Public Class DesktopTests
    Inherits VaultTest

    Private log As String
    Private oldPath As String

    ' A recording xdg-open and xdotool go first on PATH.
    <SetUp>
    Public Sub RecordingTools()
        Dim bin = Path.Combine(Path.GetTempPath(), "bin-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(bin)
        log = Path.Combine(bin, "log")
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "printf 'xdg-open %s\n' ""$1"" >> '" & log & "'" & vbLf)
        ' For "type --file f" the third argument is the file, so the log gets "type" and the typed
        ' text; any other call, such as "key Tab", is logged as its arguments.
        File.WriteAllText(Path.Combine(bin, "xdotool"), "#!/bin/sh" & vbLf & "if [ ""$1"" = type ]; then printf 'type %s\n' ""$(cat ""$3"")""; else printf '%s\n' ""$*""; fi >> '" & log & "'" & vbLf)
        ' Waiting for chmod makes both scripts executable before any test can launch them.
        Shell("chmod +x " & bin & "/xdg-open " & bin & "/xdotool", AppWinStyle.Hide, True)
        oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
    End Sub

    <TearDown>
    Public Sub RestorePath()
        Environment.SetEnvironmentVariable("PATH", oldPath)
    End Sub

    Private Function Logged(lines As Integer) As String()
        Pump(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length >= lines)
        ' When nothing was launched the log never appears and an empty array is returned.
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    <Test>
    Public Sub TheHelpPageOpens()
        OpenVault()
        MenuClick(Form.mnHelp)
        ' The expected path uses "/" because Process.Start turns every "\" of a local path into
        ' "/".
        Dim page = Application.StartupPath & "/Html/Help.html"
        Assert.That(Logged(1), Iz.EqualTo({"xdg-open " & page}))
        Assert.That(File.ReadAllText(page), Does.Contain("操作方法の説明"))
    End Sub

    <Test>
    Public Sub TheVersionDialogShowsTheProductNearTheMenu()
        OpenVault()
        Dim seen As String = ""
        Dim y As Integer
        Dialogs.OnNext(Sub(f)
                           Dim about = CType(f, frmAbout)
                           ' The Boolean part becomes "True" only when Load placed the dialog at
                           ' the link fields' point.
                           seen = about.Label1.Text & "|" & about.Label2.Text & "|" & (about.Location = New Point(about.LocationXLink, about.LocationYLink))
                           y = about.LocationYLink
                           about.OKBtn.PerformClick()
                       End Sub)
        MenuClick(Form.mnVersion)
        Pump()
        ' My.Application.Info describes the entry assembly: the program when it runs, here the tests.
        Dim entry = Reflection.Assembly.GetEntryAssembly()
        Dim product = CType(Attribute.GetCustomAttribute(entry, GetType(Reflection.AssemblyProductAttribute)), Reflection.AssemblyProductAttribute).Product
        Assert.That(seen, Iz.EqualTo(product & "|Version " & entry.GetName().Version.ToString() & "|True"))
        ' LocationYLink is expected 60 pixels below the top of the help menu in screen
        ' coordinates.
        Assert.That(y, Iz.EqualTo(Form.PointToScreen(Form.mnHelpOya.Bounds.Location).Y + 60))
    End Sub

    <Test>
    Public Sub TheUrlAndTheAttachedFilesOpenAndAttachmentsAreChosenAndCleared()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "みずほ"), MouseButtons.Left)
        ' OnLinkClicked is protected, so Raise invokes it in place of a click on the first link.
        Raise(Form.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.LinkLabel1.Links(0)))
        Assert.That(Logged(1), Iz.EqualTo({"xdg-open http://example.jp/"}))
        Raise(Form.LinkLabel3_1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.LinkLabel3_1.Links(0)))
        ' The URL is passed on unchanged because it contains "://"; the file path is opened as
        ' stored.
        Assert.That(Logged(2), Iz.EqualTo({"xdg-open http://example.jp/", "xdg-open /doc/b.txt"}))
        ' 参照 on the empty third slot picks a file; ｸﾘｱ on the first slot empties it.
        Dim chosen = Path.GetTempFileName()
        Dialogs.PickFile(chosen)
        Form.linkBtn3_2.PerformClick()
        Dialogs.Press(DialogResult.Yes)
        Form.linkBtn3_0.PerformClick()
        Assert.That({Form.LinkLabel3_0.Text, Form.linkBtn3_0.Text, Form.LinkLabel3_2.Text, Form.linkBtn3_2.Text}, Iz.EqualTo({"", "参照", chosen, "ｸﾘｱ"}))
        Form.SaveBtn.PerformClick()
        Pump()
        Dim row = Rows("Key1='240501000001'").Single()
        ' After saving, the cleared slot is stored as an empty string and the picked file as its
        ' full path.
        Assert.That({row("Link1"), row("Link3")}, Iz.EqualTo({"", chosen}))
    End Sub

    <Test>
    Public Sub TheExportedFileOpens()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行"), MouseButtons.Left)
        Dim file = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid().ToString("N") & ".txt")
        Dialogs.OnNext(Sub(f)
                           Dim d = CType(f, frmExport)
                           Dialogs.PickFile(file)
                           d.sansyoBtn.PerformClick()
                           MenuClick(d.tsExport)
                           MenuClick(d.tsEditor)
                           MenuClick(d.tsExit)
                       End Sub)
        MenuClick(Form.mnExport)
        Assert.That(Logged(1), Iz.EqualTo({"xdg-open " & file}))
    End Sub

    <Test>
    Public Sub PasteTypesTheIdATabAndThePasswordIntoTheWindowBelow()
        ShowGate()
        Seed("240501000001", "ROOT", "特殊", "a+b(c)", "{x}~%^[y]")
        Click(Form.Image5)
        Pump(Function() Form.TreeView1.Visible)
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "特殊"), MouseButtons.Left)
        ' Without a window manager a window can't be minimized.
        Dim wm = Shell("openbox", AppWinStyle.Hide, False)
        Try
            Pump(ms:=1000)
            Dialogs.Press(DialogResult.Yes)
            Form.PasteBtn.PerformClick()
            ' Each value is typed exactly as seeded, with the Tab between them sent as a key
            ' rather than text.
            Assert.That(Logged(3), Iz.EqualTo({"type a+b(c)", "key Tab", "type {x}~%^[y]"}))
            Assert.That(Form.WindowState, Iz.EqualTo(FormWindowState.Minimized))
        Finally
            ' openbox was started without waiting, so it is killed here even when an assertion
            ' fails.
            Shell("kill " & wm, AppWinStyle.Hide, True)
        End Try
    End Sub
End Class
