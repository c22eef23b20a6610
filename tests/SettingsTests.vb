''' <summary>
''' Drives the settings form (環境設定) opened from the menu and checks what it shows, what it saves
''' under BelneRix.NP/Startup, and the module values the program then uses. Configure hands the form
''' to an action and fails if any queued dialog answer was never used. Each nested dialog, whether
''' colour, folder or message box, has its answer queued before the click that opens it modally. The
''' tests cover accepted and cancelled changes, a gate key that the next start demands, and moving
''' the root folder, which copies the database and closes Form1.
''' </summary>
Public Class SettingsTests
    Inherits VaultTest

    ' Opens 環境設定 from the menu and hands the open form to the action, which ends it.
    Private Sub Configure(action As Action(Of frmConfiguration))
        Dialogs.OnNext(Sub(f) action(CType(f, frmConfiguration)))
        MenuClick(Form.mnTool)
        Pump()
        ' An answer left in the queue means a dialog the test expected never opened.
        Assert.That(Dialogs.Unused, Iz.EqualTo(0), "a dialog was not opened")
    End Sub

    <Test>
    Public Sub SettingsAreShownSavedAndTakeEffect()
        ' A saved key of R/4/L/1//1 shows as right click with 4 on the first dial, while the third
        ' dial, with no direction saved, shows (選択).
        SaveSetting("BelneRix.NP", "Startup", "Key", "R/4/L/1//1")
        OpenVault()
        Dim docs = Path.Combine(Path.GetTempPath(), "docs-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(docs)
        Dim shown As String = ""
        Configure(Sub(c)
                      ' shown captures the check boxes, the first dial's direction and count, and
                      ' the third dial's direction, before anything changes.
                      shown = String.Join(",", c.CheckBox1.Checked, c.CheckBox2.Checked, c.CheckBox3.Checked, c.ComboBox1(0).Text, c.NumericUpdown1(0).Value, c.ComboBox1(2).Text)
                      c.CheckBox1.Checked = True
                      c.CheckBox2.Checked = True
                      c.CheckBox3.Checked = True
                      ' Index 1 of a direction box saves as L and index 2 as R, as L/3/R/2//1
                      ' shows; the untouched third dial keeps its empty direction and count 1.
                      c.ComboBox1(0).SelectedIndex = 1
                      c.NumericUpdown1(0).Value = 3
                      c.ComboBox1(1).SelectedIndex = 2
                      c.NumericUpdown1(1).Value = 2
                      ' The colour answer is queued before Label1 is clicked, since that click
                      ' opens the colour dialog modally.
                      Dialogs.OnNext(Sub(f)
                                         Dim cd = Dialogs.Owner(Of ColorDialog)(f)
                                         cd.Color = Color.FromArgb(0, 128, 128)
                                         Dialogs.PressField(cd, "okButton")
                                     End Sub)
                      Click(c.Label1)
                      ' The folder answer is likewise queued before docFolderBtn is pressed.
                      Dialogs.PickFolder(docs)
                      c.docFolderBtn.PerformClick()
                      c.OKBtn.PerformClick()
                  End Sub)
        Assert.That(shown, Iz.EqualTo("False,False,False,右ｸﾘｯｸ,4,(選択)"))
        Assert.That(GetSetting("BelneRix.NP", "Startup", "Key"), Iz.EqualTo("L/3/R/2//1"))
        Assert.That({GetSetting("BelneRix.NP", "Startup", "keyLockSw"), GetSetting("BelneRix.NP", "Startup", "pwMaskSw"), GetSetting("BelneRix.NP", "Startup", "gateOpenSw")}, Iz.EqualTo({"1", "1", "1"}))
        Assert.That(GetSetting("BelneRix.NP", "Startup", "DocFolderPath"), Iz.EqualTo(docs))
        ' OK saves the settings and also updates the module values, and the chosen colour sets
        ' both MainBgColor and BaseColor.
        Assert.That(MainBgColor.ToArgb(), Iz.EqualTo(Color.FromArgb(0, 128, 128).ToArgb()))
        Assert.That(BaseColor.ToArgb(), Iz.EqualTo(MainBgColor.ToArgb()))
        Assert.That({keyRL(0), keyRL(1), keyRL(2)}, Iz.EqualTo({"L", "R", ""}))
        Assert.That({keyValue(0), keyValue(1), keyValue(2)}, Iz.EqualTo({3, 2, 1}))
        Assert.That({keyLockSw, pwMaskSw, gateOpenSw}, Iz.EqualTo({1, 1, 1}))
        Assert.That(DocFolderPath, Iz.EqualTo(docs))
    End Sub

    <Test>
    Public Sub CancelKeepsTheSettings()
        OpenVault()
        Configure(Sub(c)
                      c.CheckBox2.Checked = True
                      c.CancelBtn.PerformClick()
                  End Sub)
        ' The default passed to GetSetting shows that cancel wrote no pwMaskSw at all, and the
        ' switch in memory stays 0.
        Assert.That(GetSetting("BelneRix.NP", "Startup", "pwMaskSw", "none"), Iz.EqualTo("none"))
        Assert.That(pwMaskSw, Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub TheGateThenWantsTheSavedKey()
        OpenVault()
        Configure(Sub(c)
                      c.CheckBox1.Checked = True
                      For i = 0 To 2
                          ' Mod binds before +, so the indexes are 1, 2, 1 and the counts 2, 3, 4,
                          ' which saves the key L/2/R/3/L/4.
                          c.ComboBox1(i).SelectedIndex = 1 + i Mod 2
                          c.NumericUpdown1(i).Value = i + 2
                      Next
                      c.OKBtn.PerformClick()
                  End Sub)
        ' Showing the gate anew makes RegistryGetSub read the saved key and keyLockSw.
        Form.Close()
        ShowGate()
        ' With the key on, untouched dials no longer open the gate.
        Click(Form.Image5)
        Pump()
        Assert.That(Dialogs.Texts, Iz.EqualTo({"開錠キーが正しくありません"}))
        ' Turning each dial with the saved button and count opens it.
        MouseUp(Form.Image1_0, MouseButtons.Left, 2)
        MouseUp(Form.Image1_1, MouseButtons.Right, 3)
        MouseUp(Form.Image1_2, MouseButtons.Left, 4)
        Click(Form.Image5)
        Assert.That(Pump(Function() Form.TreeView1.Visible))
    End Sub

    <Test>
    Public Sub ARootFolderChangeCopiesTheDataAndTheNextStartUsesIt()
        OpenVault()
        Dim target = Path.Combine(Path.GetTempPath(), "root-" & Guid.NewGuid().ToString("N"))
        Dim openInDialog As Boolean
        Configure(Sub(c)
                      Dialogs.PickFolder(target)
                      ' Go on, the notice, the space check, the start notice, the end notice.
                      Dialogs.Press(DialogResult.Yes, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
                      c.rootFolderBtn.PerformClick()
                      ' Visibility is read inside the action, while the settings form is still
                      ' open, to show Form1 is still up at that point.
                      openInDialog = Form.Visible
                  End Sub)
        ' Form1 closes in the main loop, after the dialog has returned (closed inside it, Mono's main loop would go on).
        Assert.That(openInDialog)
        Assert.That(File.Exists(Path.Combine(target, "IDPasswordFileNP.mdb")))
        ' PATH is saved with a trailing backslash after the chosen folder, and the database file
        ' is in the new folder.
        Assert.That(GetSetting("BelneRix.NP", "Startup", "PATH"), Iz.EqualTo(target & "\"))
        Assert.That(Dialogs.Texts.Last(), Does.StartWith("ルートフォルダの変更処理が正常に終了しました"))
        Assert.That(Form.Visible, Iz.False)
    End Sub

    <Test>
    Public Sub NoAtTheFirstQuestionChangesNothing()
        OpenVault()
        Dim target = Path.Combine(Path.GetTempPath(), "root-" & Guid.NewGuid().ToString("N"))
        Configure(Sub(c)
                      Dialogs.PickFolder(target)
                      ' No at the first question: the folder is never made, PATH stays unset and
                      ' Form1 stays open, and CancelBtn then closes the settings form.
                      Dialogs.Press(DialogResult.No)
                      c.rootFolderBtn.PerformClick()
                      c.CancelBtn.PerformClick()
                  End Sub)
        Assert.That(Directory.Exists(target), Iz.False)
        Assert.That(GetSetting("BelneRix.NP", "Startup", "PATH", "none"), Iz.EqualTo("none"))
        Assert.That(Form.Visible, Iz.True)
    End Sub
End Class
