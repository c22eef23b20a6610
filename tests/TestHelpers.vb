Imports Mono.Data.Sqlite
' Helpers for driving the program's forms: answering modal dialogs, raising a control's own
' events, pumping the message loop and opening the vault as a user does.
Imports System.Reflection

''' <summary>Answers the modal dialogs that the program opens, keeping the text of each message box.</summary>
Friend Module Dialogs
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly pending As New Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 50}

    Public Sub Reset()
        Texts.Clear()
        pending.Clear()
        seen.Clear()
        handled.Clear()
        ticker.Start()
    End Sub

    ''' <summary>The next message boxes are answered with these buttons, in order.</summary>
    Public Sub Press(ParamArray results As DialogResult())
        For Each r In results
            Dim wanted = r
            pending.Enqueue(Sub(f) PressButton(f, wanted))
        Next
    End Sub

    ''' <summary>The next modal dialog is handed to this action.</summary>
    Public Sub OnNext(action As Action(Of Form))
        pending.Enqueue(action)
    End Sub

    Public ReadOnly Property Unused As Integer
        Get
            Return pending.Count
        End Get
    End Property

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
        ' A dialog is answered once its buttons can take a click, a tick after it shows.
        If top Is Nothing OrElse Not Ready(top) Then Return
        handled.Add(top)
        AddHandler top.VisibleChanged, Sub(s, a) If Not top.Visible Then handled.Remove(top) : seen.Remove(top)
        If IsMessageBox(top) Then Texts.Add(CStr(Field(top, "msgbox_text")))
        Dim action As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), AddressOf PressFirst)
        top.BeginInvoke(action, top)
    End Sub

    Private ReadOnly seen As New HashSet(Of Form)

    Private Function Ready(f As Form) As Boolean
        If seen.Add(f) Then Return False
        Return Not IsMessageBox(f) OrElse CType(Field(f, "buttons"), Button()).Any(Function(b) b IsNot Nothing AndAlso b.CanSelect)
    End Function

    Private Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Sub PressButton(f As Form, result As DialogResult)
        Dim buttons = CType(Field(f, "buttons"), Button())
        ' Mono's message box buttons carry no DialogResult; their text names it ("Yes", "No", ...).
        buttons.First(Function(b) b IsNot Nothing AndAlso b.Text = result.ToString()).PerformClick()
    End Sub

    Private Sub PressFirst(f As Form)
        If IsMessageBox(f) Then
            CType(Field(f, "buttons"), Button())(0).PerformClick()
        Else
            f.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>The next folder dialog picks this folder.</summary>
    Public Sub PickFolder(folder As String)
        OnNext(Sub(f)
                   Dim fbd = Owner(Of FolderBrowserDialog)(f)
                   fbd.SelectedPath = folder
                   PressField(fbd, "okButton")
               End Sub)
    End Sub

    ''' <summary>The next file dialog takes this file name.</summary>
    Public Sub PickFile(file As String)
        OnNext(Sub(f)
                   Dim ofd = Owner(Of OpenFileDialog)(f)
                   CType(Field(ofd, "fileNameComboBox"), ComboBox).Text = file
                   PressField(ofd, "openSaveButton")
               End Sub)
    End Sub

    ''' <summary>The common dialog (file, folder, colour, print) that shows this form.</summary>
    Public Function Owner(Of T As CommonDialog)(f As Form) As T
        Return CType(Field(f, "owner"), T)
    End Function

    ''' <summary>Presses a named button field of a dialog object, as the user's click does.</summary>
    Public Sub PressField(dialog As Object, buttonField As String)
        CType(Field(dialog, buttonField), Button).PerformClick()
    End Sub

    Public Function Field(target As Object, name As String) As Object
        Dim t = target.GetType()
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(target)
            t = t.BaseType
        Loop
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function
End Module

Friend Module Ui
    ''' <summary>Raises a control's event through its own On... method, so the program's handler runs as it would for the user.</summary>
    Public Sub Raise(target As Object, onMethod As String, e As EventArgs)
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(mi) mi.Name = onMethod AndAlso mi.GetParameters().Length = 1 AndAlso mi.GetParameters()(0).ParameterType.IsInstanceOfType(e))
        m.Invoke(target, {e})
    End Sub

    Public Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Clicks a menu or tool strip item the way the mouse does, so that its strip's ItemClicked is raised too.</summary>
    Public Sub MenuClick(item As ToolStripItem)
        If TypeOf item.OwnerItem Is ToolStripDropDownItem Then
            Raise(item.OwnerItem, "OnDropDownItemClicked", New ToolStripItemClickedEventArgs(item))
        Else
            Raise(item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
        End If
    End Sub

    Public Sub MouseUp(target As Control, button As MouseButtons, Optional times As Integer = 1)
        For i = 1 To times
            Raise(target, "OnMouseUp", New MouseEventArgs(button, 1, 5, 5, 0))
        Next
    End Sub

    Public Sub NodeClick(tree As TreeView, node As TreeNode, button As MouseButtons)
        Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, button, 1, 5, 5))
    End Sub

    Public Function Node(tree As TreeView, ParamArray path As String()) As TreeNode
        Dim n As TreeNode = tree.Nodes(0)
        For Each p In path
            n = n.Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(c) c.Text = p)
            If n Is Nothing Then Return Nothing
        Next
        Return n
    End Function

    ''' <summary>Types into the open label editor of the tree and presses Enter.</summary>
    Public Sub TypeLabel(tree As TreeView, text As String)
        CType(Dialogs.Field(tree, "edit_text_box"), TextBox).Text = text
        GetType(TreeView).GetMethod("LabelEditFinished", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tree, {tree, EventArgs.Empty})
        Pump()
    End Sub

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Function Pump(Optional until As Func(Of Boolean) = Nothing, Optional ms As Integer = 300) As Boolean
        Dim limit = Date.Now.AddMilliseconds(If(until Is Nothing, ms, 10000))
        Do
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return True
            Threading.Thread.Sleep(10)
        Loop While Date.Now < limit
        Return until Is Nothing
    End Function
End Module

''' <summary>Each test starts from empty settings and a data folder of its own.</summary>
Public MustInherit Class VaultTest
    Protected Form As Form1

    <SetUp>
    Public Sub BaseSetUp()
        Dialogs.Reset()
        Try
            DeleteSetting("BelneRix.NP")
        Catch ex As ArgumentException
        End Try
        mdメイン.IDPasswordFolder = Path.Combine(Path.GetTempPath(), "vault-" & Guid.NewGuid().ToString("N")) & "\"
        mdメイン.IDPasswordFile = mdメイン.IDPasswordFolder & "IDPasswordFileNP.mdb"
    End Sub

    <TearDown>
    Public Sub BaseTearDown()
        For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            Dialogs.Press(DialogResult.No)
            f.Close()
            f.Dispose()
        Next
        Pump()
    End Sub

    ''' <summary>Starts Form1 on the gate, as the program does after its start-up.</summary>
    Protected Function ShowGate() As Form1
        mdメイン.RegistryGetSub()
        Form = New Form1()
        Form.Show()
        Pump(Function() Form.Panel1.Visible)
        Return Form
    End Function

    ''' <summary>Opens the gate with the handle and waits for the tree.</summary>
    Protected Function OpenVault() As Form1
        ShowGate()
        Click(Form.Image5)
        Assert.That(Pump(Function() Form.TreeView1.Visible AndAlso Not Form.Panel1.Visible), "the tree did not show")
        Return Form
    End Function

    ' Shows the gate, fills the database, then opens the gate as a user does.
    Protected Sub OpenWithData()
        ShowGate()
        Seed("240501000001", "銀行", "みずほ", "taro", "pa+ss(1)", "1行目" & vbCrLf & "2行目", "/doc/b.txt")
        Seed("240501000002", "銀行", "あおぞら", "jiro", "pw2")
        Seed("240501000003", "銀行", "")
        Seed("240501000004", "メール", "")
        Seed("240501000005", "ROOT", "ルートの項目", "root", "r")
        Click(Form.Image5)
        Pump(Function() Form.TreeView1.Visible)
    End Sub

    ''' <summary>Puts a row straight into the vault's SQLite file (the form must have loaded); ID and password are stored encoded.</summary>
    Protected Sub Seed(key As String, bunrui As String, name As String, Optional id As String = "", Optional pwd As String = "",
                       Optional notes As String = "", Optional link2 As String = "", Optional day As String = "2024-05-01 00:00:00")
        encryptSub(id)
        encryptSub(pwd)
        Using cn = Database(), cmd As New SqliteCommand("INSERT INTO IDPasswordtbl VALUES (?, ?, ?, 'http://example.jp/', 'ＩＤ', ?, 'パスワード', ?, ?, '/doc/a.txt', ?, '', 0, ?)", cn)
            For Each v In {key, bunrui, name, id, pwd, notes, link2, day}
                cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of the vault's table, read straight from its SQLite file.</summary>
    Protected Function Rows(Optional where As String = "1=1") As DataRow()
        Using cn = Database(), adapter As New SqliteDataAdapter("SELECT * FROM IDPasswordtbl WHERE " & where & " ORDER BY 分類, 名称", cn)
            Dim table As New DataTable()
            adapter.Fill(table)
            Return table.Rows.Cast(Of DataRow)().ToArray()
        End Using
    End Function

    ''' <summary>Another program holds the vault's file against writes until the returned action frees it.</summary>
    Protected Function Lock() As Action
        ' The program's statements then give up after a second instead of thirty.
        If Not mdメイン.oleCn.Inner.ConnectionString.Contains("Timeout") Then mdメイン.oleCn.Inner.ConnectionString &= ";Default Timeout=1"
        Dim cn = Database()
        Using cmd As New SqliteCommand("BEGIN IMMEDIATE", cn)
            cmd.ExecuteNonQuery()
        End Using
        Return AddressOf cn.Dispose
    End Function

    ''' <summary>The vault's file is gone, its drive taken out, until the returned action puts it back.</summary>
    Protected Function TakeAway() As Action
        Dim file = mdメイン.IDPasswordFile.Replace("\", "/")
        IO.File.Move(file, file & ".away")
        Return Sub()
                   ' SQLite may have made an empty file in its place.
                   IO.File.Delete(file)
                   IO.File.Move(file & ".away", file)
               End Sub
    End Function

    Private Function Database() As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & mdメイン.IDPasswordFile.Replace("\", "/"))
        cn.Open()
        Return cn
    End Function
End Class
