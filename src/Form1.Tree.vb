' Shows the stored ID/password records as a tree of categories and entries, and loads one entry
' into the GroupBox1 edit panel. TreeviewInitSub rebuilds the whole tree from IDPasswordtbl: one
' root node, one folder per distinct category other than ROOT, and entry nodes made by
' dataDisplaySub2 whose Tag "file/key1/category" carries the record key. A right-click reads the
' Tag prefix, sets the shared fields KeySave and BunruiSave, and enables the matching context-menu
' items; the add, rename, delete and edit handlers then act on those fields. Category add and
' rename go through label editing: the menu handler sets AddHenkoSw and starts the edit,
' AfterLabelEdit validates the name with doBunruiCheck, then BunruiAddSub or BunruiHenkoSub writes
' to the database and rebuilds the tree. The methods that call oleCn.Open close it again before
' returning, so each expects the connection to be closed when it starts.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "[変数・及び定数宣言部]"
#End Region

#Region "[フォーム内イベント定数宣言]"
    Private Sub comboBoxSetSub()
        '連結子の区分マーク表示用コンボボックスにデータをセット
        Me.ComboBox1.Items.Clear()
        ' The typed text is cleared as well as the list. Item 0, "（選択）", is the placeholder that
        ' inputAreaEditSub selects when the stored label name is empty.
        Me.ComboBox1.Text = ""
        Me.ComboBox1.Items.Add("（選択）")
        Me.ComboBox1.Items.Add("ＩＤ")
        Me.ComboBox1.Items.Add("ユーザＩＤ")
        Me.ComboBox1.Items.Add("ユーザ名")
        Me.ComboBox1.Items.Add("利用者ＩＤ")
        Me.ComboBox1.Items.Add("利用者名")
        Me.ComboBox1.Items.Add("ログイン名")
        Me.ComboBox1.Items.Add("お客様番号")
        Me.ComboBox1.Items.Add("Login Name")

        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Text = ""
        Me.ComboBox2.Items.Add("（選択）")
        Me.ComboBox2.Items.Add("パスワード")
        Me.ComboBox2.Items.Add("暗証番号")
        Me.ComboBox2.Items.Add("Password")
    End Sub

    ''' <summary>
    ''' Finds the record whose category is BunruiSave and whose 名称 equals txt, and copies its fields
    ''' into the edit panel. Fill opens and closes oleCn itself, so no explicit Open is needed here.
    ''' </summary>
    Private Sub inputAreaEditSub(txt As String)
        Dim dbCmd As String = "SELECT * FROM IDPasswordtbl WHERE 分類=? AND 名称=?"
        Dim oleDa As New OleDb.OleDbDataAdapter(dbCmd, oleCn)
        ' OleDb parameters are positional, so they must be added in the order of the ? marks:
        ' category first, then name.
        oleDa.SelectCommand.Parameters.AddWithValue("?", BunruiSave)
        oleDa.SelectCommand.Parameters.AddWithValue("?", txt)
        Dim oleDs As New DataSet("dataset")
        Dim work1, work2 As String
        oleDa.Fill(oleDs, "dtSetTable")
        Dim Dt As DataTable = oleDs.Tables("dtSetTable")
        ' With no match the panel is left as it was. With several matches, only the first row is
        ' shown.
        If Dt.Rows.Count > 0 Then  'データが存在するか確認（チェックは１件のみ）
            Dim rowData As DataRow = Dt.Rows(0)  'データは１件のみ
            With rowData
                work1 = DBNullConv(.Item("ID名"))
                work2 = DBNullConv(.Item("Password名"))
                ' EventOkFlag is False for the whole fill and is set True again once every control
                ' has been written.
                EventOkFlag = False
                GroupBox1.Text = BunruiSave
                Me.TextBox1.Text = rowData("名称")
                Me.TextBox4.Text = DBNullConv(.Item("URL"))
                If Me.TextBox4.Text = "" Then
                    TextBox4.Text = "http://"
                End If
                Me.LinkLabel1.Text = Me.TextBox4.Text
                Me.ToolTip1.SetToolTip(Me.LinkLabel1, Me.TextBox4.Text)

                Me.ComboBox1.Text = IIf(work1 = "", "（選択）", work1)
                Me.ComboBox2.Text = IIf(work2 = "", "（選択）", work2)
                ' The stored ID and password1 go through IDEncrypt and PWDEncrypt, and each result
                ' is copied into its _1 twin, so both boxes of a pair match after loading.
                Me.TextBox2_0.Text = IDEncrypt(.Item("ID"))
                Me.TextBox2_1.Text = Me.TextBox2_0.Text
                Me.TextBox3_0.Text = PWDEncrypt(.Item("password1"))
                Me.TextBox3_1.Text = Me.TextBox3_0.Text
                Me.TextBox6.Text = DBNullConv(.Item("補足事項"))

                ' i selects column Link1, Link2 or Link3. Each button reads "参照" when its link is
                ' empty and "ｸﾘｱ" when it has text.
                For i = 0 To 2
                    Select Case i
                        Case 0
                            Me.LinkLabel3(0).Text = DBNullConv(.Item("Link1"))
                        Case 1
                            Me.LinkLabel3(1).Text = DBNullConv(.Item("Link2"))
                        Case 2
                            Me.LinkLabel3(2).Text = DBNullConv(.Item("Link3"))
                    End Select
                    Me.ToolTip1.SetToolTip(Me.LinkLabel3(i), Me.LinkLabel3(i).Text)
                    Me.linkBtn3(i).Text = IIf(Me.LinkLabel3(i).Text = "", "参照", "ｸﾘｱ")
                Next

                ' Formatting to "yy/MM/dd" and parsing back drops the time of day. For example, a
                ' stored 2021-05-03 14:20 becomes midnight on that date.
                Me.DateTimePicker1.Value = CDate(CDate(.Item("登録日")).ToString("yy/MM/dd"))
                EventOkFlag = True
                ' SyoriSw 1 is the add mode set by csIDAdd_Click, so Cancel is disabled only in
                ' that mode. Save always starts disabled after a load.
                CancelBtn.Enabled = IIf(SyoriSw = 1, False, True)
                SaveBtn.Enabled = False
            End With
        End If
        oleDa.Dispose()
        oleDs.Dispose()
    End Sub

    Private Sub TreeView1_EnabledChanged(sender As Object, e As EventArgs) Handles TreeView1.EnabledChanged
        'TreeView1.Enabled が変わる時は、Form1.ControlBox,mnExit.Enabledも同時に変更する
        ControlBox = TreeView1.Enabled
        ' csIDAdd and csIDHenko disable the tree while the panel is open, so this handler also
        ' hides the close box and the exit menu until the tree is enabled again.
        mnExit.Enabled = TreeView1.Enabled
    End Sub

    ''' <summary>
    ''' Handles right clicks only. The first four characters of the node Tag choose the node kind
    ''' ("root", "fold" from "folder", or "file"), so every Tag must be at least four characters
    ''' long; all Tags set in this file meet that.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick_Right(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If e.Button = MouseButtons.Right Then
            Select Case e.Node.Tag.ToString.Substring(0, 4)
                Case "root"
                    ssLabel3.Text = ""
                    KeySave = ""
                    ' Entries filed directly under the root are stored with the category "ROOT"
                    ' (dataDisplaySub2 maps the root text 保管庫 to it), so that value becomes the
                    ' current category.
                    BunruiSave = "ROOT"
                    TreeView1.SelectedNode = e.Node
                    mnPrint.Enabled = True
                    mnPreview.Enabled = True
                    mnExport.Enabled = True
                    csTbAdd.Enabled = True
                    ' The root can receive new categories and entries, but it cannot be renamed or
                    ' deleted.
                    csTbHenko.Enabled = False
                    csTbDelete.Enabled = False
                    csIDAdd.Enabled = True
                    csIDHenko.Enabled = False
                    csIDDelete.Enabled = False
                    ContextMenuStrip3.Show(Me.TreeView1, New Point(e.X, e.Y))

                Case "fold"
                    ssLabel3.Text = ""
                    KeySave = ""  '見出しの時はキーは無効
                    ' A folder's text is its category name exactly as stored, so later queries use
                    ' it directly.
                    BunruiSave = e.Node.Text  '分類保管
                    e.Node.Expand()
                    TreeView1.SelectedNode = e.Node
                    mnPrint.Enabled = True
                    mnPreview.Enabled = True
                    mnExport.Enabled = True
                    csTbAdd.Enabled = False
                    csTbHenko.Enabled = True
                    csTbDelete.Enabled = True
                    csIDAdd.Enabled = True
                    csIDHenko.Enabled = False
                    csIDDelete.Enabled = False
                    ContextMenuStrip3.Show(Me.TreeView1, New Point(e.X, e.Y))

                Case "file"
                    ' The Tag is split on "/": index 1 is key1 and index 2 is the category. For
                    ' example, "file/210503142000/Mail" gives KeySave "210503142000" and
                    ' BunruiSave "Mail". doBunruiCheck rejects "/" in category names, which keeps
                    ' this split to three parts.
                    Dim w1() = e.Node.Tag.ToString.Split("/")
                    KeySave = w1(1)  'キー
                    BunruiSave = w1(2)   '分類
                    TreeView1.SelectedNode = e.Node
                    mnPrint.Enabled = False
                    mnPreview.Enabled = False
                    mnExport.Enabled = False
                    csTbAdd.Enabled = False
                    csTbHenko.Enabled = False
                    csTbDelete.Enabled = False
                    csIDAdd.Enabled = False
                    csIDHenko.Enabled = True
                    csIDDelete.Enabled = True
                    ContextMenuStrip3.Show(Me.TreeView1, New Point(e.X, e.Y))
            End Select
        End If
    End Sub

    Private Sub csTbAdd_Click(sender As Object, e As EventArgs) Handles csTbAdd.Click
        ' Only the root's direct children are scanned for existing default names. The menu item is
        ' enabled only for the root, so the selected node is the root.
        Dim w1 As String = BunruiNameCreateFunction(TreeView1.Nodes(0))
        Dim tn As TreeNode

        BunruiSave = w1
        tn = New TreeNode
        tn.ImageIndex = FolderIcon_Close
        tn.SelectedImageIndex = FolderIcon_Close
        tn.Text = w1
        tn.Tag = "folder"
        ' The node exists only in the tree until its label edit is accepted; BunruiAddSub then
        ' writes the row and rebuilds the tree.
        TreeView1.SelectedNode.Nodes.Add(tn)
        TreeView1.SelectedNode = tn

        With TreeView1.SelectedNode
            If Not .IsEditing Then
                ' AddHenkoSw tells AfterLabelEdit whether to insert a new category (True) or
                ' rename an existing one (False).
                AddHenkoSw = True  '追加区分
                TreeView1.LabelEdit = True
                .BeginEdit()
            End If
        End With
    End Sub

    Private Sub csTbHenko_Click(sender As Object, e As EventArgs) Handles csTbHenko.Click
        With TreeView1.SelectedNode
            If Not .IsEditing Then  '編集中でなければ
                AddHenkoSw = False
                TreeView1.LabelEdit = True
                .BeginEdit()
            End If
        End With
    End Sub

    Private Sub TreeView1_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
        'ノードのテキスト変更中は、Form1.ControlBoxを非表示にする
        ControlBox = False
        ' The close box and exit menu come back at the start of treeView1_AfterLabelEdit,
        ' whichever way the edit ends.
        mnExit.Enabled = False
    End Sub

    Private Sub treeView1_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        ControlBox = True
        mnExit.Enabled = True
        Dim CurrentString As String = e.Node.Text
        ' e.Label is Nothing when the user leaves the text unchanged or cancels, so the current
        ' text stands in for it. Leading and trailing spaces are trimmed.
        Dim NewString As String = Trim(IIf(e.Label Is Nothing, CurrentString, e.Label))

        If NewString Is Nothing Then
            e.CancelEdit = True
            e.Node.BeginEdit()
        Else
            ' A blank name is refused and the editor reopens, so a label edit cannot leave an
            ' empty category name.
            If NewString.Length = 0 Then
                e.CancelEdit = True
                e.Node.BeginEdit()
            Else
                ' For a rename only, a name that differs only in case ends editing and writes
                ' nothing; for example, "Mail" to "mail". An add has no such shortcut, so an
                ' untouched default name such as "新しい分類_1" still goes through the check and the
                ' insert.
                If Not AddHenkoSw Then
                    If CurrentString.ToLower = NewString.ToLower Then  '見出しの名称と編集値が一致なら
                        e.Node.EndEdit(False)  '編集をキャンセル
                        TreeView1.LabelEdit = False
                        Return
                    End If
                End If
                ' doBunruiCheck returns True to refuse a name. On refusal the editor reopens so
                ' the user can type again.
                If doBunruiCheck(NewString) Then
                    e.CancelEdit = True
                    e.Node.BeginEdit()
                Else
                    e.Node.EndEdit(False)  '編集を受理
                    TreeView1.LabelEdit = False

                    ' Both branches rebuild the tree from the database, which replaces the node
                    ' that was just edited.
                    If AddHenkoSw Then
                        Call BunruiAddSub(NewString)  '分類の追加
                    Else
                        Call BunruiHenkoSub(CurrentString, NewString)   '分類の更新
                    End If
                    BunruiSave = NewString  '追加された分類名をセット
                End If
            End If
        End If
    End Sub

    Private Sub csTbDelete_Click(sender As Object, e As EventArgs) Handles csTbDelete.Click
        ' Deletes every row carrying the selected folder's category, including its placeholder
        ' row. The node is removed only if the command succeeds, and selection then returns to the
        ' root.
        Dim msg As String = "「" & TreeView1.SelectedNode.Text & "」とその内容を削除してもいいですか？"
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or
                  MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            Try
                oleCn.Open()  '接続開始
                ' oleCmd is a shared field and is replaced on each use.
                oleCmd = New OleDb.OleDbCommand("DELETE FROM IDPasswordTbl WHERE 分類=?", oleCn)
                oleCmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                oleCmd.ExecuteNonQuery()
                oleCmd.Dispose()
                oleCn.Close()
                TreeView1.SelectedNode.Remove()
                TreeView1.Focus()
                TreeView1.SelectedNode = TreeView1.Nodes(0) '一番上の見出し語へ
            Catch ex As Exception
                oleCn.Close()
                msg = "分類を削除中に異常が発生しました" & vbCrLf & vbCrLf & ex.ToString
                MsgBox(msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
                       MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            End Try
        End If
    End Sub

    Private Sub csIDAdd_Click(sender As Object, e As EventArgs) Handles csIDAdd.Click
        ' SyoriSw 1 marks add mode. The new entry's category comes from BunruiSave, which was set
        ' by the last right-click.
        SyoriSw = 1
        comboBoxSetSub()
        InputAreaInitSub()
        GroupBox1.Text = BunruiSave
        TreeView1.Enabled = False
        GroupBox1.Visible = True
        CancelBtn.Enabled = True
    End Sub

    Private Sub csIDHenko_Click(sender As Object, e As EventArgs) Handles csIDHenko.Click
        ' SyoriSw 2 marks change mode. The record is looked up by the node's text within
        ' BunruiSave, not by KeySave.
        SyoriSw = 2
        comboBoxSetSub()
        inputAreaEditSub(TreeView1.SelectedNode.Text)
        TreeView1.Enabled = False
        GroupBox1.Visible = True
    End Sub

    Private Sub csIDDelete_Click(sender As Object, e As EventArgs) Handles csIDDelete.Click
        Dim msg As String = "「" & TreeView1.SelectedNode.Text & "」を削除してもいいですか？"
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground,
                    My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            Try
                oleCn.Open()  '接続開始
                ' Deletes by key1 (KeySave, parsed from the Tag on the right-click), so only that
                ' one entry row is removed.
                oleCmd = New OleDb.OleDbCommand("DELETE FROM IDPasswordTbl WHERE Key1=?", oleCn)
                oleCmd.Parameters.AddWithValue("?", KeySave)
                oleCmd.ExecuteNonQuery()
                oleCmd.Dispose()
                oleCn.Close()
                TreeView1.SelectedNode.Remove()  'カレントノードを削除
                TreeView1.Focus()               '一番上の見出しへ
                TreeView1.SelectedNode = TreeView1.Nodes(0)
            Catch ex As Exception
                oleCn.Close()
                msg = "ＩＤデータを削除中に異常が発生しました" & vbCrLf & vbCrLf & ex.ToString
                MsgBox(msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground,
                   My.Application.Info.ProductName)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the tree and rebuilds it from the database, so unsaved tree-only nodes disappear.
    ''' Every category add and rename ends here.
    ''' </summary>
    Private Sub TreeviewInitSub()  'ツリービューの全表示
        TreeView1.ImageList = Me.ImageList1
        TreeView1.ShowPlusMinus = False
        TreeView1.Nodes.Clear()  '全ノードを削除
        Dim rootNode As New TreeNode()
        rootNode.ImageIndex = FolderIcon_Close
        rootNode.SelectedImageIndex = FolderIcon_Close
        rootNode.Text = "保管庫"
        rootNode.Tag = "root"
        TreeView1.Nodes.Add(rootNode)

        oleCn.Open()  '接続開始
        ' GROUP BY returns at most one row, so root-level entries are loaded at most once, and
        ' only when some row has the category ROOT.
        oleCmd = New OleDb.OleDbCommand("SELECT 分類 FROM IDPasswordtbl WHERE 分類='ROOT' GROUP BY 分類 ORDER BY 分類 ASC", oleCn)
        oleReader = oleCmd.ExecuteReader()
        Do While (oleReader.Read())
            ' dataDisplaySub2 runs its own Fill on oleCn while this reader is open on the same
            ' connection.
            dataDisplaySub2(rootNode)
        Loop
        oleReader.Close()
        oleCmd.Dispose()

        ' Every other category becomes a folder in ascending name order, and each folder is filled
        ' with its entries straight away.
        oleCmd = New OleDb.OleDbCommand("SELECT 分類 FROM IDPasswordtbl WHERE 分類<>'ROOT' GROUP BY 分類 ORDER BY 分類 ASC", oleCn)
        oleReader = oleCmd.ExecuteReader()
        Dim w1 As TreeNode
        Do While oleReader.Read()
            w1 = New TreeNode
            With w1
                .ImageIndex = FolderIcon_Close
                .SelectedImageIndex = FolderIcon_Close
                .Text = oleReader.GetString(0)
                .Tag = "folder"
                rootNode.Nodes.Add(w1)

                ' A newly added category has only its placeholder row, whose 名称 is empty, so it
                ' appears as an empty folder.
                dataDisplaySub2(w1)
            End With
        Loop
        oleReader.Close()
        oleCmd.Dispose()
        oleCn.Close()

        MenuStrip1.Visible = True
        TreeView1.Nodes(0).Expand()
        TreeView1.Visible = True
    End Sub

    ''' <summary>
    ''' Adds one child node for each named entry in the node's category, ordered by 名称.
    ''' </summary>
    Public Sub dataDisplaySub2(ByRef nd As TreeNode)  '分類別２（dataDisplaySub  ２重登録は×）
        Dim w1 As String = nd.Text
        ' The root's display text is mapped back to the stored category "ROOT".
        If w1 = "保管庫" Then w1 = "ROOT"

        ' 名称<>'' leaves out the placeholder rows that BunruiAddSub writes to record a category.
        Dim dbCmd As String = "SELECT * FROM IDPasswordtbl WHERE 分類=? AND 名称<>'' ORDER BY 名称 ASC"
        Dim oleDa As New OleDb.OleDbDataAdapter(dbCmd, oleCn)
        oleDa.SelectCommand.Parameters.AddWithValue("?", w1)
        Dim oleDs As New DataSet("dataset")
        oleDa.Fill(oleDs, "dtSetTable")
        Dim Dt As DataTable = oleDs.Tables("dtSetTable")

        For i = 0 To Dt.Rows.Count - 1
            Dim rowData As DataRow = Dt.Rows(i)
            With rowData
                Dim w2 As New TreeNode
                w2.ImageIndex = MemoIcon_Normal
                w2.SelectedImageIndex = MemoIcon_Normal
                w2.Text = IIf(IsDBNull(.Item("名称")), "", .Item("名称"))
                ' Builds the Tag "file/<key1>/<category>" that the right-click handler splits
                ' apart.
                w2.Tag = "file/" & .Item("key1") & "/" & w1
                nd.Nodes.Add(w2)
            End With
        Next
        oleDa.Dispose()
        oleDs.Dispose()
    End Sub

    ''' <summary>
    ''' Returns "新しい分類_" plus the smallest positive number that no child of sn already uses. For
    ''' example, with "新しい分類_1" and "新しい分類_3" present, i=1 matches, i=2 does not, and "新しい分類_2" is
    ''' returned.
    ''' </summary>
    Private Function BunruiNameCreateFunction(ByVal sn As TreeNode) As String
        '新しい分類名をハンドリング
        '同一の分類名が存在する時は「新しい分類_」に数字１から順次、追加する
        Dim w1 As String
        Dim i As Integer = 0
        Dim flg As Boolean
        Dim num As Integer

        Do
            i = i + 1
            flg = False
            w1 = ""
            Dim node As TreeNode
            For Each node In sn.Nodes
                With node
                    ' The prefix is six characters long, so requiring more than six ensures there
                    ' is a suffix to parse. A suffix that is not an integer never matches.
                    If .Text.Length > 6 Then
                        If .Text.Substring(0, 6) = "新しい分類_" Then
                            If Integer.TryParse(.Text.Substring(6), num) AndAlso i = num Then
                                flg = True
                                Exit For
                            End If
                        End If
                    End If
                End With
            Next
            ' w1 becomes non-empty only when no child used i, which ends the loop.
            If Not flg Then w1 = "新しい分類_" & i
        Loop Until w1 <> ""
        Return w1
    End Function

    ''' <summary>
    ''' Returns True to refuse a name and shows the reason, or False to accept it. The checks run in
    ''' order: characters not allowed in file names (for example "A/B"), a purely numeric name (for
    ''' example "123"), the reserved names 保管庫 and ROOT, and finally any existing row with this
    ''' category.
    ''' </summary>
    Private Function doBunruiCheck(ByRef bName As String) As Boolean
        Dim fnc As String
        Dim wfInvalidChars As Char() = System.IO.Path.GetInvalidFileNameChars
        If bName.IndexOfAny(wfInvalidChars) <> -1 Then
            fnc = "名前に不適切な文字が含まれています（\/:*?""<>|）" & vbCrLf & vbCrLf & bName
            MsgBox(fnc, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
                   MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Return True
        End If
        If IsNumeric(bName) Then
            fnc = "数字だけでは名前を構成できません" & vbCrLf & vbCrLf & bName
            MsgBox(fnc, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
                   MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Return True
        End If
        If bName = "保管庫" Or bName = "ROOT" Then
            fnc = "この文字列を分類の名前として利用することはできません。" & vbCrLf & vbCrLf & bName
            MsgBox(fnc, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly Or
                   MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Return True
        End If
        Try
            oleCn.Open()  '接続開始
            ' Any row matches, including a category's placeholder row, so both empty categories
            ' and categories with entries count as taken.
            oleCmd = New OleDb.OleDbCommand("SELECT * FROM IDPasswordTbl WHERE 分類=?", oleCn)
            oleCmd.Parameters.AddWithValue("?", bName)
            oleReader = oleCmd.ExecuteReader()
            If oleReader.Read Then
                fnc = "同じ分類名が存在します。再入力してください" & vbCrLf & vbCrLf & bName
                MsgBox(fnc, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
                MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                oleCmd.Dispose()
                oleCn.Close()
                Return True
            Else
                oleCmd.Dispose()
                oleCn.Close()
                Return False
            End If
        Catch ex As Exception
            ' A database error also refuses the name.
            oleCn.Close()
            fnc = "分類名を確認中に異常が発生しました" & vbCrLf & vbCrLf & ex.ToString
            MsgBox(fnc, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
                   MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            Return True
        End Try
    End Function

    Private Sub BunruiAddSub(ByVal BrName As String)
        '新しい分類名をTreeviewに登録追加
        oleCn.Open()  '接続開始
        oleDa = New OleDb.OleDbDataAdapter
        ' The whole table is loaded so that NewRow gets the table's full schema; the SELECT also
        ' gives the command builder the columns for its INSERT.
        oleDa.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM IDPasswordtbl", oleCn)
        dtSet = New DataSet("dataset")
        oleDa.Fill(dtSet, "dtSetTable")
        dtTable = dtSet.Tables("dtSetTable")
        dtRow = dtTable.NewRow()

        dtRow("Key1") = Now.ToString("yyMMddHHmmss")
        dtRow("分類") = BrName
        dtRow("名称") = ""
        dtRow("URL") = ""
        dtRow("ID名") = ""
        dtRow("ID") = ""
        dtRow("Password名") = ""
        dtRow("Password1") = ""
        dtRow("補足事項") = ""
        dtRow("Link1") = ""
        dtRow("Link2") = ""
        dtRow("Link3") = ""
        ' 登録日 is written as a "yyyy/MM/dd" string.
        dtRow("登録日") = Today.ToString("yyyy/MM/dd")
        dtTable.Rows.Add(dtRow)
        ' The command builder must exist before Update so the adapter can generate the INSERT for
        ' the added row.
        Dim cmb As New OleDb.OleDbCommandBuilder(oleDa)        '自動構築 
        oleDa.Update(dtSet, "dtSetTable")

        dtSet.Dispose()
        oleDa.Dispose()
        oleCn.Close()

        '***** 画面の全消去処理
        Call TreeviewInitSub() '分類を全て表示
    End Sub

    ''' <summary>
    ''' Moves every row of oldText to newText, entries and placeholder alike. The tree is rebuilt
    ''' even when the update fails.
    ''' </summary>
    Private Sub BunruiHenkoSub(ByVal oldText As String, ByVal newText As String)
        '古い分類名に登録されている全てのデータの分類名を新しい名前に変更する
        Try
            oleCn.Open()  '接続開始
            oleCmd = New OleDb.OleDbCommand("UPDATE IDPasswordTbl SET 分類=? WHERE 分類=?", oleCn)
            ' Positional parameters: the SET value (new name) comes first, then the WHERE value
            ' (old name).
            oleCmd.Parameters.AddWithValue("?", newText)
            oleCmd.Parameters.AddWithValue("?", oldText)
            oleCmd.ExecuteNonQuery()
            oleCmd.Dispose()
            oleCn.Close()
        Catch ex As Exception
            oleCn.Close()
            Dim w1 As String = "分類名を変更中に異常が発生しました" & vbCrLf & vbCrLf & ex.ToString
            MsgBox(w1, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or
            MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try

        TreeviewInitSub()  'Treeview更新
    End Sub

    Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag
        ' Only entry nodes can be dragged. motoNode keeps the dragged node for DragOver to compare
        ' against.
        If e.Item.Tag.ToString.Substring(0, 4) = "file" Then
            motoNode = DirectCast(e.Item, TreeNode)
            TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Private Sub TreeView1_DragOver(sender As Object, e As DragEventArgs) Handles TreeView1.DragOver
        ' The effect starts as None and the selection is cleared on each move, so only an
        ' acceptable target ends up highlighted and allowed.
        e.Effect = DragDropEffects.None
        TreeView1.SelectedNode = Nothing
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim p As Point = DirectCast(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim tn As TreeNode = DirectCast(sender, TreeView).GetNodeAt(p.X, p.Y)
            ' Only a folder or the root can receive the drop.
            If tn IsNot Nothing AndAlso (tn.Tag.ToString.Substring(0, 4) = "fold" Or tn.Tag.ToString.Substring(0, 4) = "root") Then
                ' Dropping onto the entry's own parent is refused. The loop below also refuses a
                ' target that already has a child with the same text.
                If tn IsNot motoNode.Parent Then
                    'ドロップ先に同名の分類が存在すれば禁止　20180228
                    Dim wf As Boolean = False
                    Dim node As TreeNode
                    For Each node In tn.Nodes
                        If node.Text = motoNode.Text Then
                            wf = True
                            Exit For
                        End If
                    Next
                    If Not wf Then
                        TreeView1.SelectedNode = tn
                        e.Effect = DragDropEffects.Move
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
