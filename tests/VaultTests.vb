Imports System.Reflection

''' <summary>
''' Tests of the tree and of single entries. Each test opens the form with data, either directly or
''' through StartAnEntryInMail, then drives its controls and checks the tree, the detail controls or
''' the stored rows.
''' </summary>
Public Class TreeAndEntryTests
    Inherits VaultTest

    <Test>
    Public Sub TheTreeShowsCategoriesAndEntriesSortedByName()
        OpenWithData()
        Dim root = Form.TreeView1.Nodes(0)
        Assert.That(root.Text, Iz.EqualTo("保管庫"))
        ' This expected order is exact: ルートの項目 comes first, then メール, then 銀行. Any change to how
        ' the root's children are ordered changes this list.
        Assert.That(root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text), Iz.EqualTo({"ルートの項目", "メール", "銀行"}))
        ' Inside a category, entries are expected in kana order, so あおぞら comes before みずほ.
        Assert.That(Node(Form.TreeView1, "銀行").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text), Iz.EqualTo({"あおぞら", "みずほ"}))
        ' メール appears as a category even though it has no entry nodes beneath it.
        Assert.That(Node(Form.TreeView1, "メール").Nodes.Count, Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub ALeftClickShowsTheEntryWithItsIdAndPasswordDecoded()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "みずほ"), MouseButtons.Left)
        Assert.That(Form.GroupBox1.Visible, Iz.True)
        Assert.That(Form.GroupBox1.Text, Iz.EqualTo("銀行"))
        Assert.That(Form.TextBox1.Text, Iz.EqualTo("みずほ"))
        Assert.That(Form.TextBox4.Text, Iz.EqualTo("http://example.jp/"))
        Assert.That(Form.ComboBox1.Text, Iz.EqualTo("ＩＤ"))
        Assert.That(Form.ComboBox2.Text, Iz.EqualTo("パスワード"))
        ' Each field has a second box for confirmation, and a left click fills both with the
        ' decoded value. SaveChecksTheEntryBeforeAnythingIsWritten shows that differing pairs are
        ' refused.
        Assert.That({Form.TextBox2_0.Text, Form.TextBox2_1.Text}, Iz.EqualTo({"taro", "taro"}))
        Assert.That({Form.TextBox3_0.Text, Form.TextBox3_1.Text}, Iz.EqualTo({"pa+ss(1)", "pa+ss(1)"}))
        Assert.That(Form.TextBox6.Text, Iz.EqualTo("1行目" & vbCrLf & "2行目"))
        ' Of the three link slots, the first two hold paths and the third is empty. The expected
        ' button texts show a filled slot offering ｸﾘｱ and the empty slot offering 参照.
        Assert.That({Form.LinkLabel3_0.Text, Form.LinkLabel3_1.Text, Form.LinkLabel3_2.Text}, Iz.EqualTo({"/doc/a.txt", "/doc/b.txt", ""}))
        Assert.That({Form.linkBtn3_0.Text, Form.linkBtn3_2.Text}, Iz.EqualTo({"ｸﾘｱ", "参照"}))
        Assert.That(Form.DateTimePicker1.Value, Iz.EqualTo(#5/1/2024#))
        ' Save is disabled right after an entry is shown. AnEditedEntryIsUpdatedWithItsDate shows
        ' that an edit enables it.
        Assert.That(Form.SaveBtn.Enabled, Iz.False)
    End Sub

    <Test>
    Public Sub AnEntryIsAddedWithItsIdAndPasswordStoredEncoded()
        StartAnEntryInMail()
        FillEntry("Gmail", "hanako", "secret")
        Form.SaveBtn.PerformClick()
        Pump()
        Dim row = Rows("名称='Gmail'").Single()
        Assert.That(row("分類"), Iz.EqualTo("メール"))
        ' The stored ID is not the plain text. Passing the stored value through IDEncrypt gives
        ' back "hanako", so the same function both encodes and decodes.
        Assert.That(row("ID"), Iz.Not.EqualTo("hanako"))
        Assert.That(IDEncrypt(CStr(row("ID"))), Iz.EqualTo("hanako"))
        Assert.That(PWDEncrypt(CStr(row("Password1"))), Iz.EqualTo("secret"))
        Assert.That(row("ID名"), Iz.EqualTo("ＩＤ"))
        Assert.That(Node(Form.TreeView1, "メール", "Gmail"), Iz.Not.Null)
        ' The tree is expected to be enabled again once the save has finished.
        Assert.That(Form.TreeView1.Enabled, Iz.True)
        ' A valid entry is saved without any dialog.
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    ' Opens the vault and starts a new entry in メール from its context menu.
    Private Sub StartAnEntryInMail()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "メール"), MouseButtons.Right)
        Form.csIDAdd.PerformClick()
        Form.ContextMenuStrip3.Close()
    End Sub

    ''' <summary>
    ''' Each value is written into both the entry box and its confirmation box, so the equality
    ''' checks on save pass.
    ''' </summary>
    Private Sub FillEntry(name As String, id As String, pwd As String)
        Form.TextBox1.Text = name
        Form.ComboBox1.Text = "ＩＤ"
        Form.ComboBox2.Text = "パスワード"
        Form.TextBox2_0.Text = id
        Form.TextBox2_1.Text = id
        Form.TextBox3_0.Text = pwd
        Form.TextBox3_1.Text = pwd
    End Sub

    <Test>
    Public Sub SaveChecksTheEntryBeforeAnythingIsWritten()
        StartAnEntryInMail()
        ' Fills every field, clears the recorded dialog texts, then saves. It returns that
        ' attempt's messages joined by "|". A single refusal therefore comes back as exactly one
        ' message text.
        Dim attempt = Function(name As String, idTitle As String, id As String, id2 As String, pwTitle As String, pw As String, pw2 As String)
                          Form.TextBox1.Text = name
                          Form.ComboBox1.Text = idTitle
                          Form.TextBox2_0.Text = id
                          Form.TextBox2_1.Text = id2
                          Form.ComboBox2.Text = pwTitle
                          Form.TextBox3_0.Text = pw
                          Form.TextBox3_1.Text = pw2
                          Dialogs.Texts.Clear()
                          Form.SaveBtn.PerformClick()
                          Pump()
                          Return String.Join("|", Dialogs.Texts)
                      End Function
        ' Each attempt breaks one rule, and the name is checked first. An empty name gives the
        ' name message even though every other field is valid.
        Assert.That(attempt("", "ＩＤ", "a", "a", "パスワード", "p", "p"), Iz.EqualTo("ＩＤの名前（対象）を入力して下さい"))
        ' The placeholder （選択） counts as no ID title.
        Assert.That(attempt("x", "（選択）", "a", "a", "パスワード", "p", "p"), Iz.EqualTo("ＩＤのタイトルが設定されていません"))
        Assert.That(attempt("x", "ＩＤ", "a", "b", "パスワード", "p", "p"), Iz.EqualTo("ＩＤが等しくありません"))
        ' No is set as the answer to the question raised by the next attempt. The save then stops,
        ' and nothing is written.
        Dialogs.Press(DialogResult.No)
        ' With both the ID and its title empty, the question about the missing ID comes back
        ' instead of the title message. An empty ID therefore skips the title check.
        Assert.That(attempt("x", "", "", "", "パスワード", "p", "p"), Iz.EqualTo("ＩＤが未入力です。いいですか？"))
        Assert.That(attempt("x", "ＩＤ", "a", "a", "", "p", "p"), Iz.EqualTo("パスワードのタイトルが設定されていません"))
        Assert.That(attempt("x", "ＩＤ", "a", "a", "パスワード", "p", "q"), Iz.EqualTo("パスワードが等しくありません"))
        Dialogs.Press(DialogResult.No)
        Assert.That(attempt("x", "ＩＤ", "a", "a", "パスワード", "", ""), Iz.EqualTo("パスワードが未入力です。いいですか？"))
        ' None of the refused or declined attempts wrote a row.
        Assert.That(Rows("名称='x'"), Iz.Empty)
        ' Yes to both questions stores an entry without ID and password.
        Dialogs.Press(DialogResult.Yes, DialogResult.Yes)
        attempt("x", "", "", "", "", "", "")
        Assert.That(Rows("名称='x'").Length, Iz.EqualTo(1))
    End Sub

    <Test>
    Public Sub ASaveThatFailsKeepsTheInputAndTheNextSaveWorks()
        StartAnEntryInMail()
        FillEntry("Gmail", "hanako", "secret")
        ' Lock returns the action that releases it. While it is held the save fails, and free()
        ' must run before the second click can succeed.
        Dim free = Lock()
        Form.SaveBtn.PerformClick()
        Pump()
        free()
        ' The failed save adds no node and keeps the detail group open. The same input is still
        ' there, so the next click saves it unchanged.
        Assert.That(Node(Form.TreeView1, "メール", "Gmail"), Iz.Null)
        Assert.That(Form.GroupBox1.Visible, Iz.True)
        Form.SaveBtn.PerformClick()
        Pump()
        Assert.That(Node(Form.TreeView1, "メール", "Gmail"), Iz.Not.Null)
        ' An edited entry likewise; the click selects its node.
        Form.TreeView1.SelectedNode = Node(Form.TreeView1, "銀行", "あおぞら")
        NodeClick(Form.TreeView1, Form.TreeView1.SelectedNode, MouseButtons.Left)
        Form.TextBox1.Text = "あおぞら銀行"
        free = Lock()
        Form.SaveBtn.PerformClick()
        Pump()
        free()
        Assert.That(Node(Form.TreeView1, "銀行", "あおぞら"), Iz.Not.Null)
        Assert.That(Form.GroupBox1.Visible, Iz.True)
        Form.SaveBtn.PerformClick()
        Pump()
        ' The new name reaches the row only after the second, unlocked save.
        Assert.That(Rows("Key1='240501000002'").Single()("名称"), Iz.EqualTo("あおぞら銀行"))
        Assert.That(Node(Form.TreeView1, "銀行", "あおぞら銀行"), Iz.Not.Null)
        ' Across both locked saves, the whole test records exactly two dialog texts.
        Assert.That(Dialogs.Texts.Count, Iz.EqualTo(2))
    End Sub

    <Test>
    Public Sub AnEditedEntryIsUpdatedWithItsDate()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "あおぞら"), MouseButtons.Left)
        Form.TextBox6.Text = "支店 123"
        Form.DateTimePicker1.Value = #3/9/2025#
        ' Changing the note and the date is enough to enable Save.
        Assert.That(Form.SaveBtn.Enabled, Iz.True)
        Form.SaveBtn.PerformClick()
        Pump()
        Dim row = Rows("Key1='240501000002'").Single()
        Assert.That(row("補足事項"), Iz.EqualTo("支店 123"))
        ' The stored date is the picker's value.
        Assert.That(row("登録日"), Iz.EqualTo(#3/9/2025#))
        ' The password, which was not edited, still decodes to its earlier value.
        Assert.That(PWDEncrypt(CStr(row("Password1"))), Iz.EqualTo("pw2"))
        Assert.That(Dialogs.Texts, Iz.Empty)
    End Sub

    <Test>
    Public Sub AnEntryIsDeleted()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "みずほ"), MouseButtons.Right)
        ' Yes is set as the answer to the delete confirmation before the menu item is clicked.
        Dialogs.Press(DialogResult.Yes)
        Form.csIDDelete.PerformClick()
        Form.ContextMenuStrip3.Close()
        Pump()
        Assert.That(Rows("Key1='240501000001'"), Iz.Empty)
        Assert.That(Node(Form.TreeView1, "銀行", "みずほ"), Iz.Null)
        ' Two 銀行 rows remain, so only the row with the deleted key was removed.
        Assert.That(Rows("分類='銀行'").Length, Iz.EqualTo(2))
    End Sub

    <Test>
    Public Sub CancelDropsTheInputAndUnlocksTheTree()
        StartAnEntryInMail()
        Form.TextBox1.Text = "途中"
        ' Yes confirms that the unsaved name may be dropped.
        Dialogs.Press(DialogResult.Yes)
        Form.CancelBtn.PerformClick()
        Pump()
        Assert.That(Form.GroupBox1.Visible, Iz.False)
        ' The tree is expected to be enabled again after Cancel.
        Assert.That(Form.TreeView1.Enabled, Iz.True)
        Assert.That(Rows("名称='途中'"), Iz.Empty)
    End Sub

    <Test>
    Public Sub ClosingWithUnsavedInputAsksAndYesSaves()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "みずほ"), MouseButtons.Left)
        Form.TextBox6.Text = "閉じる前"
        ' No to the close question keeps the form open.
        Dialogs.Press(DialogResult.No)
        Form.Close()
        Pump()
        Assert.That(Form.Visible, Iz.True)
        ' Yes lets the form close, and the row afterwards holds the unsaved note, so this answer
        ' stores the edit.
        Dialogs.Press(DialogResult.Yes)
        Form.Close()
        Pump()
        Assert.That(Form.Visible, Iz.False)
        ' Both close attempts show the same question.
        Assert.That(Dialogs.Texts, Iz.EqualTo({"入力したデータが失われる可能性があります。" & vbCrLf & "キャンセルしてもいいですか？",
                                               "入力したデータが失われる可能性があります。" & vbCrLf & "キャンセルしてもいいですか？"}))
        Assert.That(Rows("Key1='240501000001'").Single()("補足事項"), Iz.EqualTo("閉じる前"))
    End Sub

    <Test>
    Public Sub IdAndPasswordAreCopiedToTheClipboard()
        OpenWithData()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "みずほ"), MouseButtons.Left)
        Form.IDCopyBtn.PerformClick()
        ' The status text quotes the copied value in single quotes.
        Assert.That(Form.ssLabel3.Text, Iz.EqualTo("'taro' をクリップボードにコピーしました"))
        Form.PWDCopyBtn.PerformClick()
        Assert.That(Form.ssLabel3.Text, Iz.EqualTo("'pa+ss(1)' をクリップボードにコピーしました"))
        ' The clipboard holds the value copied last, which here is the password.
        Assert.That(Clipboard.GetText(), Iz.EqualTo("pa+ss(1)"))
    End Sub

    ' The drag of an entry: ItemDrag records it as the drag source, then the drop target is told.
    Private Function DragTo(entry As TreeNode, target As TreeNode, drop As Boolean) As DragDropEffects
        ' Writes the entry into the form's private motoNode field, which the drag-over and drop
        ' handlers read.
        GetType(Form1).GetField("motoNode", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Form, entry)
        Dim b = target.Bounds
        ' Targets the centre of the node. For example, bounds X=10, Width=60, Y=20, Height=16 give
        ' the tree point (40, 28), which is then converted to screen coordinates as drag events
        ' expect.
        Dim p = Form.TreeView1.PointToScreen(New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
        ' Only Move is allowed and the starting effect is None. The result therefore stays None
        ' unless the drag-over handler accepts.
        Dim e As New DragEventArgs(New DataObject(entry), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.None)
        Raise(Form.TreeView1, "OnDragOver", e)
        ' The drop is raised only when drag-over accepted Move.
        If drop AndAlso e.Effect = DragDropEffects.Move Then Raise(Form.TreeView1, "OnDragDrop", e)
        Pump()
        Return e.Effect
    End Function

    <Test>
    Public Sub DragAndDropMovesAnEntryToAnotherCategory()
        OpenWithData()
        Dim entry = Node(Form.TreeView1, "銀行", "みずほ")
        Assert.That(DragTo(entry, Node(Form.TreeView1, "メール"), True), Iz.EqualTo(DragDropEffects.Move))
        ' The move rewrites the row's 分類.
        Assert.That(Rows("Key1='240501000001'").Single()("分類"), Iz.EqualTo("メール"))
        Dim moved = Node(Form.TreeView1, "メール", "みずほ")
        Assert.That(moved, Iz.Not.Null)
        Assert.That(Node(Form.TreeView1, "銀行", "みずほ"), Iz.Null)
        ' The moved entry is found under its new category, and saving it keeps that category.
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行", "あおぞら"), MouseButtons.Left)
        ' Another entry is opened first, so the moved entry's fields are loaded again from its new
        ' place.
        NodeClick(Form.TreeView1, moved, MouseButtons.Left)
        Assert.That(Form.TextBox2_0.Text, Iz.EqualTo("taro"))
        Form.TextBox6.Text = "移動後"
        Form.SaveBtn.PerformClick()
        Pump()
        Dim row = Rows("Key1='240501000001'").Single()
        Assert.That({row("分類"), row("名称"), row("補足事項")}, Iz.EqualTo({"メール", "みずほ", "移動後"}))
        ' Saving the moved entry leaves the other bank entry's name untouched.
        Assert.That(Rows("Key1='240501000002'").Single()("名称"), Iz.EqualTo("あおぞら"))
    End Sub

    <Test>
    Public Sub DragOverRefusesTheOwnCategoryAndATargetWithTheSameName()
        OpenWithData()
        ' Adds a second みずほ under メール. The tree is then cleared and rebuilt through the private
        ' TreeviewInitSub so that the new row shows.
        Seed("240501000006", "メール", "みずほ")
        Form.TreeView1.Nodes.Clear()
        GetType(Form1).GetMethod("TreeviewInitSub", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, Nothing)
        Node(Form.TreeView1, "銀行").Expand()
        Dim entry = Node(Form.TreeView1, "銀行", "みずほ")
        ' A drop on the entry's own category is refused.
        Assert.That(DragTo(entry, Node(Form.TreeView1, "銀行"), False), Iz.EqualTo(DragDropEffects.None))
        ' メール is refused because it already holds a みずほ.
        Assert.That(DragTo(entry, Node(Form.TreeView1, "メール"), False), Iz.EqualTo(DragDropEffects.None))
        ' The root has no such conflict, so it accepts the move.
        Assert.That(DragTo(entry, Form.TreeView1.Nodes(0), False), Iz.EqualTo(DragDropEffects.Move))
    End Sub
End Class

''' <summary>
''' Tests of categories, which are added, renamed and deleted through the context menu and the
''' tree's label editor. Each test checks the stored rows.
''' </summary>
Public Class CategoryTests
    Inherits VaultTest

    ''' <summary>
    ''' Right-clicks the root, picks the add item and types the name into the label editor.
    ''' </summary>
    Private Sub AddCategory(name As String)
        NodeClick(Form.TreeView1, Form.TreeView1.Nodes(0), MouseButtons.Right)
        Form.csTbAdd.PerformClick()
        Form.ContextMenuStrip3.Close()
        TypeLabel(Form.TreeView1, name)
    End Sub

    <Test>
    Public Sub ACategoryIsAddedThroughTheLabelEdit()
        OpenVault()
        AddCategory("銀行")
        Dim row = Rows().Single()
        ' A category is stored as a row whose 名称 is empty. It gets a node with no children.
        Assert.That({row("分類"), row("名称")}, Iz.EqualTo({"銀行", ""}))
        Assert.That(Node(Form.TreeView1, "銀行"), Iz.Not.Null)
        Assert.That(Node(Form.TreeView1, "銀行").Nodes.Count, Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub RefusedCategoryNamesNeverReachTheDatabase()
        ShowGate()
        ' The seed runs before the Image5 click, so 銀行 already exists when the tree loads. The
        ' later duplicate name depends on this.
        Seed("240501000001", "銀行", "")
        Click(Form.Image5)
        Pump(Function() Form.TreeView1.Visible)
        NodeClick(Form.TreeView1, Form.TreeView1.Nodes(0), MouseButtons.Right)
        Form.csTbAdd.PerformClick()
        Form.ContextMenuStrip3.Close()
        ' One editor is opened, and every name is then typed in turn, each one being refused.
        For Each name In {"a/b", "12", "保管庫", "ROOT", "銀行"}
            TypeLabel(Form.TreeView1, name)
        Next
        ' Only the first line of each message is compared. In order: a/b has a banned character,
        ' 12 is only digits, 保管庫 and ROOT are reserved, and 銀行 repeats the seeded category.
        Assert.That(Dialogs.Texts.Select(Function(t) t.Split(CChar(vbCr))(0)), Iz.EqualTo({
            "名前に不適切な文字が含まれています（\/:*?""<>|）", "数字だけでは名前を構成できません",
            "この文字列を分類の名前として利用することはできません。", "この文字列を分類の名前として利用することはできません。",
            "同じ分類名が存在します。再入力してください"}))
        ' Only the seeded row exists afterwards.
        Assert.That(Rows().Length, Iz.EqualTo(1))
    End Sub

    ''' <summary>
    ''' Only 銀行 gets a row with an empty name. メール exists only through its Gmail entry.
    ''' </summary>
    Private Sub OpenWithTwoCategories()
        ShowGate()
        Seed("240501000001", "銀行", "")
        Seed("240501000002", "銀行", "みずほ")
        Seed("240501000003", "メール", "Gmail")
        Click(Form.Image5)
        Pump(Function() Form.TreeView1.Visible)
    End Sub

    <Test>
    Public Sub ARenamedCategoryTakesAllItsRows()
        OpenWithTwoCategories()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行"), MouseButtons.Right)
        Form.csTbHenko.PerformClick()
        Form.ContextMenuStrip3.Close()
        TypeLabel(Form.TreeView1, "ネット銀行")
        ' Both the category row and みずほ take the new name.
        Assert.That(Rows("分類='ネット銀行'").Length, Iz.EqualTo(2))
        Assert.That(Rows("分類='銀行'"), Iz.Empty)
        Assert.That(Node(Form.TreeView1, "ネット銀行", "みずほ"), Iz.Not.Null)
    End Sub

    <Test>
    Public Sub WhatFailsWhileTheFileCantBeUsedWorksAtTheNextTry()
        OpenWithTwoCategories()
        ' Each step is taken once while the file can't be used, then again when it can.
        Dim twice = Sub(block As Func(Of Action), act As Action)
                        Dim free = block()
                        act()
                        free()
                        act()
                    End Sub
        Dim menu = Sub(node As TreeNode, item As ToolStripItem)
                       NodeClick(Form.TreeView1, node, MouseButtons.Right)
                       ' Both delete items ask for confirmation, so Yes is set first.
                       If item Is Form.csIDDelete OrElse item Is Form.csTbDelete Then Dialogs.Press(DialogResult.Yes)
                       item.PerformClick()
                       Form.ContextMenuStrip3.Close()
                       Pump()
                   End Sub
        twice(AddressOf Lock, Sub() menu(Node(Form.TreeView1, "銀行", "みずほ"), Form.csIDDelete))
        Assert.That(Rows("名称='みずほ'"), Iz.Empty)
        twice(AddressOf Lock, Sub()
                                  menu(Node(Form.TreeView1, "銀行"), Form.csTbHenko)
                                  TypeLabel(Form.TreeView1, "ネット銀行")
                              End Sub)
        ' みずほ was deleted earlier, so only the category row carries the new name.
        Assert.That(Rows("分類='ネット銀行'").Length, Iz.EqualTo(1))
        twice(AddressOf Lock, Sub() menu(Node(Form.TreeView1, "ネット銀行"), Form.csTbDelete))
        Assert.That(Rows("分類='ネット銀行'"), Iz.Empty)
        ' The name check of a new category reads the file; the editor opens again for the next try.
        menu(Form.TreeView1.Nodes(0), Form.csTbAdd)
        ' TakeAway is used here in place of Lock, around the name check of the new category.
        twice(AddressOf TakeAway, Sub() TypeLabel(Form.TreeView1, "カード"))
        Assert.That(Rows("分類='カード'").Length, Iz.EqualTo(1))
        ' Only failure messages are kept, in the order of the four steps that failed: entry
        ' delete, rename, category delete, and name check.
        Assert.That(Dialogs.Texts.Where(Function(t) t.Contains("異常")).Select(Function(t) t.Split(CChar(vbCr))(0)), Iz.EqualTo({
            "ＩＤデータを削除中に異常が発生しました", "分類名を変更中に異常が発生しました",
            "分類を削除中に異常が発生しました", "分類名を確認中に異常が発生しました"}))
    End Sub

    <Test>
    Public Sub ADeletedCategoryTakesItsRows()
        OpenWithTwoCategories()
        NodeClick(Form.TreeView1, Node(Form.TreeView1, "銀行"), MouseButtons.Right)
        Dialogs.Press(DialogResult.Yes)
        Form.csTbDelete.PerformClick()
        Form.ContextMenuStrip3.Close()
        Pump()
        ' Deleting 銀行 removes both of its rows, leaving only Gmail's.
        Assert.That(Rows().Select(Function(r) r("分類")), Iz.EqualTo({"メール"}))
        Assert.That(Node(Form.TreeView1, "銀行"), Iz.Null)
    End Sub
End Class
