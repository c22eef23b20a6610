Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Start-up tests run MyApplication's private start-up handler directly, then show the project's
''' Form1, to check how the data folder is chosen and made and that window bounds persist.
''' </summary>
Public Class StartTests
    Inherits VaultTest

    <Test>
    Public Sub FirstStartMakesTheDataFolderAndOpensOnTheGate()
        Dim app As New BelneRix.NX.My.MyApplication()
        ' The default root is rootDrive followed by IDPasswordFolderNX\, and the backslashes
        ' become slashes for the Directory and File calls.
        Dim expected As String = app.rootDrive() & "IDPasswordFolderNX\"
        Dim folder As String = expected.Replace("\", "/")
        ' A data folder left from an earlier run is put aside, so that this start is a first one.
        Dim aside As String = folder.TrimEnd("/"c) & ".aside"
        If Directory.Exists(folder) Then Directory.Move(folder, aside)
        Try
            ' Start-up saves PATH but does not create the database; the template is copied only
            ' once Form1 loads, as the following checks show.
            Startup(app)
            Assert.That(GetSetting("BelneRix.NP", "Startup", "PATH"), Iz.EqualTo(expected))
            Assert.That(File.Exists(folder & "IDPasswordFileNP.mdb"), Iz.False)

            ' The project's default Form1 instance is used, the one the application itself shows.
            Form = BelneRix.NX.My.MyProject.Forms.Form1
            Form.Show()
            Pump(Function() Form.Panel1.Visible)
            Assert.That(File.Exists(folder & "IDPasswordFileNP.mdb"), "the template database was not copied")
            Assert.That(Form.Panel1.Visible, Iz.True)
            Assert.That(Form.TreeView1.Visible, Iz.False)
            Assert.That(Form.MenuStrip1.Visible, Iz.False)
        Finally
            ' Clean-up removes the folder this start made and puts back any folder set aside
            ' before it.
            Form.Close()
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            If Directory.Exists(aside) Then Directory.Move(aside, folder)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the private start-up handler by reflection with an empty command line, so each test
    ''' decides exactly when start-up happens.
    ''' </summary>
    Private Sub Startup(app As BelneRix.NX.My.MyApplication)
        GetType(BelneRix.NX.My.MyApplication).GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(app, {app, New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))})
    End Sub

    <Test>
    Public Sub AMissingDataFolderIsMadeAgainOrAnotherIsChosen()
        Dim app As New BelneRix.NX.My.MyApplication()
        ' A PATH under the temp folder that does not exist, with the trailing backslash the
        ' program saves.
        Dim missing = Path.Combine(Path.GetTempPath(), "gone-" & Guid.NewGuid().ToString("N")) & "\"
        SaveSetting("BelneRix.NP", "Startup", "PATH", missing)
        ' Yes keeps the folder name; the form makes the folder with the database.
        Dialogs.Press(DialogResult.Yes)
        Startup(app)
        ' Exactly one message box is shown, and it reports the missing root folder.
        Assert.That(Dialogs.Texts.Single(), Does.Contain("ドライブにルートフォルダが存在しません。"))
        Form = BelneRix.NX.My.MyProject.Forms.Form1
        Form.Show()
        Pump(Function() Form.Panel1.Visible)
        ' Form1's load made the missing folder and copied the database into it.
        Assert.That(File.Exists(missing & "IDPasswordFileNP.mdb"))
        Form.Close()
        ' No chooses another folder, which becomes the saved PATH.
        Directory.Delete(missing.TrimEnd("\"c), True)
        Dim other = Path.Combine(Path.GetTempPath(), "other-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(other)
        Dialogs.Press(DialogResult.No)
        Dialogs.PickFolder(other)
        Startup(app)
        ' After No, the folder dialog's choice is saved as PATH with a trailing backslash and
        ' IDPasswordFile points into it.
        Assert.That(GetSetting("BelneRix.NP", "Startup", "PATH"), Iz.EqualTo(other & "\"))
        Assert.That(mdメイン.IDPasswordFile, Iz.EqualTo(other & "\IDPasswordFileNP.mdb"))
    End Sub

    <Test>
    Public Sub WindowPositionAndSizeSavedAtCloseComeBackAtTheNextStart()
        ShowGate()
        ' Bounds set before closing are saved at close and restored by the next Form1.
        Form.SetBounds(123, 77, 900, 560)
        Form.Close()
        ShowGate()
        Assert.That(Form.Bounds, Iz.EqualTo(New Rectangle(123, 77, 900, 560)))
    End Sub
End Class

''' <summary>
''' Gate tests turn the three dials with mouse-ups on Image1_0 to Image1_2, one button per turn, and
''' pull the handle by clicking Image5; a wrong key shows a message and keeps the gate.
''' </summary>
Public Class GateTests
    Inherits VaultTest

    <Test>
    Public Sub WithNoKeyTheHandleOpensTheVaultWhenNoDialWasTouched()
        OpenVault()
        Assert.That(Form.MenuStrip1.Visible, Iz.True)
        ' Once the vault opens, the tree's root node is 保管庫.
        Assert.That(Form.TreeView1.Nodes(0).Text, Iz.EqualTo("保管庫"))
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    <Test>
    Public Sub WithNoKeyATouchedDialIsAWrongKeyAndTheDialsReset()
        ShowGate()
        ' Without a key, a single left turn on the middle dial is enough to make the handle
        ' refuse.
        MouseUp(Form.Image1_1, MouseButtons.Left)
        Click(Form.Image5)
        Pump()
        Assert.That(Dialogs.Texts, Iz.EqualTo({"開錠キーが正しくありません"}))
        ' The refusal clears the touched dial's label.
        Assert.That(Form.Label3_1.Text, Iz.Empty)
        Assert.That(Form.Panel1.Visible, Iz.True)
        ' After the reset the dials are untouched again, so the handle opens.
        Click(Form.Image5)
        Assert.That(Pump(Function() Form.TreeView1.Visible))
    End Sub

    <Test>
    Public Sub WithTheKeyOnOnlyTheSavedDirectionsAndCountsOpen()
        SaveSetting("BelneRix.NP", "Startup", "keyLockSw", "1")
        ' Key L/2/R/1/L/3 means the first dial turned left twice, the middle right once and the
        ' last left three times.
        SaveSetting("BelneRix.NP", "Startup", "Key", "L/2/R/1/L/3")
        ShowGate()
        ' One count short on the last dial.
        MouseUp(Form.Image1_0, MouseButtons.Left, 2)
        MouseUp(Form.Image1_1, MouseButtons.Right)
        MouseUp(Form.Image1_2, MouseButtons.Left, 2)
        Click(Form.Image5)
        Pump()
        Assert.That(Dialogs.Texts, Iz.EqualTo({"開錠キーが正しくありません"}))
        ' The right counts but the wrong button on the middle dial.
        MouseUp(Form.Image1_0, MouseButtons.Left, 2)
        MouseUp(Form.Image1_1, MouseButtons.Left)
        MouseUp(Form.Image1_2, MouseButtons.Left, 3)
        Click(Form.Image5)
        Pump()
        ' The second refusal is checked by the message count rather than its text.
        Assert.That(Dialogs.Texts.Count, Iz.EqualTo(2))
        MouseUp(Form.Image1_0, MouseButtons.Left, 2)
        MouseUp(Form.Image1_1, MouseButtons.Right)
        MouseUp(Form.Image1_2, MouseButtons.Left, 3)
        Click(Form.Image5)
        Assert.That(Pump(Function() Form.TreeView1.Visible))
        ' The correct key adds no further message.
        Assert.That(Dialogs.Texts.Count, Iz.EqualTo(2))
    End Sub

    <Test>
    Public Sub MixedButtonsOnOneDialAlertAndReset()
        ShowGate()
        MouseUp(Form.Image1_0, MouseButtons.Left, 2)
        ' A right turn after left turns on the same dial alerts at once, without the handle, and
        ' clears that dial.
        MouseUp(Form.Image1_0, MouseButtons.Right)
        Pump()
        Assert.That(Dialogs.Texts, Iz.EqualTo({"左右のマウスボタンが混在しています"}))
        Assert.That(Form.Label3_0.Text, Iz.Empty)
    End Sub

    <Test>
    Public Sub ADialStopsAtNineAndResetClearsIt()
        ShowGate()
        ' Eleven right turns show 9, so a dial's count stops at 9.
        MouseUp(Form.Image1_2, MouseButtons.Right, 11)
        Assert.That(Form.Label3_2.Text, Iz.EqualTo("右ｸﾘｯｸで9"))
        ' LinkLabel2's click resets the dials; after that the handle opens as it does with
        ' untouched dials.
        Raise(Form.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.LinkLabel2.Links(0)))
        Assert.That(Form.Label3_2.Text, Iz.Empty)
        Click(Form.Image5)
        Assert.That(Pump(Function() Form.TreeView1.Visible))
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    <Test>
    Public Sub WithSkipGateSetTheTreeShowsAtOnce()
        ' With gateOpenSw at 1, the gate is skipped: the tree shows at once and the gate panel
        ' stays hidden.
        SaveSetting("BelneRix.NP", "Startup", "gateOpenSw", "1")
        ShowGate()
        Assert.That(Form.TreeView1.Visible, Iz.True)
        Assert.That(Form.Panel1.Visible, Iz.False)
    End Sub
End Class
