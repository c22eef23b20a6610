' Manages the entry panel of a form that keeps ID and password records in the OLE DB table
' IDPasswordTbl and lists them as nodes in TreeView1, with folder nodes holding file nodes. Edits
' to the watched fields are ignored unless both loadSw and EventOkFlag are True; otherwise they
' lock the tree and enable Cancel and Save. Save runs doDatacheckAndUpdate, which validates and
' then inserts (SyoriSw 1) or updates (SyoriSw 2); only on success does DataSaveEngineSub patch
' the tree. Dragging a file node onto a folder moves it in the tree and writes the new category
' (分類) for its key. The shared connection oleCn is opened and closed around each database step.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves motoNode under the folder node found at the drop point. It keeps the file children
    ''' sorted by text, updates the node's tag, and writes the new category back to the database.
    ''' </summary>
    Private Sub TreeView1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        TreeView1.BeginUpdate()

        ' DragEventArgs gives screen coordinates, but GetNodeAt needs client coordinates of the
        ' tree.
        Dim pos As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))  'Mouse position
        Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(pos)

        ' Tags have the form kind/key/category, so for a tag such as "file/K1/Work" index 1 gives
        ' the key K1.
        Dim motoKey1 As String = motoNode.Tag.ToString.Split("/")(1)
        ' A drop on the root node, whose text is 保管庫, stores the category "ROOT"; a drop on any
        ' other node stores that node's text as the category.
        Dim sakiBunrui As String = IIf(targetNode.Text = "保管庫", "ROOT", targetNode.Text)

        ' The parent is read before Remove, because after Remove the node no longer has a parent
        ' to expand.
        Dim motoParentNode As TreeNode = motoNode.Parent

        'ドロップ先のノードについているノードを捜査してドロップ位置を探す
        Dim insertIndex As Integer = -1
        For cnt As Integer = 0 To targetNode.Nodes.Count - 1
            ' Folder children are skipped, so insertIndex only ever points at a file child. The
            ' position is the last file whose text is not greater than the dragged text. For
            ' example, with children [fold X, file "b", file "d"] and a dragged node "c",
            ' insertIndex becomes 1 and the loop exits at "d".
            If targetNode.Nodes(cnt).Tag.ToString.Substring(0, 4) = "fold" Then  'フォルダだから無視
            Else 'これはファイル
                If targetNode.Nodes(cnt).Text > motoNode.Text Then Exit For
                insertIndex = cnt
            End If
        Next

        ' A clone is inserted and the original removed. The dragged node is never attached to two
        ' parents at once. The clone's tag carries the new category.
        motoNode.Tag = "file/" & motoKey1 & "/" & sakiBunrui
        ' With insertIndex = -1, meaning no smaller file was found, the clone goes to position 0.
        ' In the example above it goes to position 2, between "b" and "d".
        targetNode.Nodes.Insert(insertIndex + 1, motoNode.Clone)
        motoNode.Remove()

        TreeView1.EndUpdate()
        motoParentNode.Expand()
        targetNode.Expand()

        Try
            ' The tree has already been changed at this point. If the UPDATE fails, only a message
            ' is shown and the node stays where it was dropped.
            oleCn.Open()

            ' OLE DB binds ? markers by position, not by name, so the parameters must be added in
            ' the same order as the markers: category first, then key.
            Dim oleCmdText As String = "UPDATE IDPasswordTbl SET 分類=? WHERE Key1=?"
            oleCmd = New OleDbCommand(oleCmdText, oleCn)
            oleCmd.Parameters.AddWithValue("@分類", sakiBunrui)
            oleCmd.Parameters.AddWithValue("@Key1", motoKey1)
            oleCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try
        ' These run after the Try whether the update succeeded or not.
        oleCmd.Dispose()
        oleCn.Close()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        ssLabel3.Text = ""

        ' Branches on the menu item's Name, so renaming an item in the designer silently stops its
        ' case from matching.
        Select Case e.ClickedItem.Name  '// クリックされたItem名で分岐
            Case "mnExit"
                Me.Close()
            Case "mnTool"
                frmConfiguration.ShowDialog()
            Case "mnExport"
                frmExport.ShowDialog()
        End Select
    End Sub

    Private Sub mnPrintOpe_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnPrintOpe.DropDownItemClicked
        ' The drop-down is closed and DoEvents lets it repaint away before a print or preview
        ' dialog takes over the UI thread.
        sender.HideDropDown()
        Application.DoEvents()

        Select Case e.ClickedItem.Name  '// クリックされたItem名で分岐
            Case "mnPrint"
                ' The item stays checked only while the synchronous print routine runs.
                mnPrint.Checked = True
                PrintSub()
                mnPrint.Checked = False
            Case "mnPreview"
                mnPreview.Checked = True
                PreviewSub()
                mnPreview.Checked = False
            Case "mnPageSet"
                mnPageSet.Checked = True
                PageSetSub()
                mnPageSet.Checked = False
        End Select
    End Sub

    Private Sub mnHelpOya_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnHelpOya.DropDownItemClicked
        Select Case e.ClickedItem.Name  '// クリックされたItem名で分岐
            Case "mnHelp"
                ' The help page is looked up beside the executable, under an Html folder.
                Dim strHelpPath As String = Application.StartupPath & "\Html\Help.html"
                Try
                    ' Process.Start on a file path opens it with the program associated with its
                    ' extension.
                    System.Diagnostics.Process.Start(strHelpPath)
                Catch ex As Exception
                    MsgBox("操作説明用HTMLファイルを開くことができません。" & vbNewLine & vbNewLine _
                          & strHelpPath & vbNewLine & vbNewLine _
                          & ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                End Try
            Case "mnVersion"
                ' The owner menu item's top-left corner is converted to screen coordinates. The
                ' About form is then placed 60 logical pixels left and 60 down, scaled by perDPIX;
                ' with perDPIX = 1.5 the offset is 90 pixels each way.
                Dim mnLocation As Point = Me.PointToScreen(New Point(e.ClickedItem.OwnerItem.Bounds.X, e.ClickedItem.OwnerItem.Bounds.Y))
                frmAbout.LocationXLink = CInt(mnLocation.X - 60 * perDPIX)
                frmAbout.LocationYLink = CInt(mnLocation.Y + 60 * perDPIX)
                frmAbout.ShowDialog()
        End Select
    End Sub

    Private Sub GroupBox1_VisibleChanged(sender As Object, e As System.EventArgs) Handles GroupBox1.VisibleChanged
        If GroupBox1.Visible = True Then
            ' Each time the panel is shown, focus goes to the name box.
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox1.TextChanged
        ' Both flags must be True. InputAreaInitSub clears EventOkFlag while it fills the fields,
        ' so resets done in code do not count as edits.
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        ' Disabling the tree stops another record being selected while edits are pending. Only
        ' Cancel or a successful save enables it again.
        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox4.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        ' The link label mirrors the URL box so it can be clicked to open the address.
        LinkLabel1.Text = TextBox4.Text
        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' The same dirty-marking rule as the text boxes, shared by both title combo boxes.
    ''' </summary>
    Private Sub ComboBox1_2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub TextBox2_3_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox3_1.TextChanged, TextBox2_1.TextChanged, TextBox3_0.TextChanged, TextBox2_0.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox6.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub DateTimePicker1_TextChanged(sender As Object, e As System.EventArgs) Handles DateTimePicker1.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub LinkLabel3_TextChanged(sender As Object, e As System.EventArgs) Handles LinkLabel3_2.TextChanged, LinkLabel3_1.TextChanged, LinkLabel3_0.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

    Private Sub linkBtn3_Click(sender As Object, e As EventArgs) Handles linkBtn3_2.Click, linkBtn3_1.Click, linkBtn3_0.Click
        ' The slot index is the last character of the button's name, so linkBtn3_2 gives 2. This
        ' works only for single-digit suffixes.
        Dim ii As Integer = CInt(sender.name.ToString.Substring(sender.name.ToString.Length - 1, 1))

        ' The button toggles: an empty slot opens a file picker, and a filled slot is cleared
        ' after confirmation. Its caption switches between ｸﾘｱ and 参照 to match.
        If LinkLabel3(ii).Text = "" Then
            Using ofd As New OpenFileDialog
                ofd.AddExtension = True '拡張子がない場合自動的に追加される
                ofd.CheckFileExists = True
                ofd.CheckPathExists = True
                ofd.Filter = "すべてのファイル (*.*)|*.*|テキストファイル (*.txt)|*.txt|メール (*.eml)|*.eml"
                ofd.FilterIndex = 1
                ofd.InitialDirectory = DocFolderPath
                ofd.Multiselect = False
                ofd.ReadOnlyChecked = False
                If ofd.ShowDialog() = DialogResult.OK Then
                    ' Setting the label text also raises LinkLabel3_TextChanged, which marks the
                    ' entry as edited when the flags allow.
                    LinkLabel3(ii).Text = ofd.FileName
                    ToolTip1.SetToolTip(LinkLabel3(ii), ofd.FileName)
                    linkBtn3(ii).Text = "ｸﾘｱ"
                End If
            End Using
        Else
            If MsgBox("クリアしてもいいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
                LinkLabel3(ii).Text = ""
                linkBtn3(ii).Text = "参照"
                TreeView1.Enabled = False
                CancelBtn.Enabled = True
                SaveBtn.Enabled = True
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The label text is handed to the shell as it stands, so a URL opens in the browser
            ' and a path opens its file.
            System.Diagnostics.Process.Start(LinkLabel1.Text)
        Catch ex As Exception
            MsgBox("開くことができません" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3_2.LinkClicked, LinkLabel3_1.LinkClicked, LinkLabel3_0.LinkClicked
        Try
            ' The sender is one of the three attachment labels, and its own text is what gets
            ' opened.
            System.Diagnostics.Process.Start(CType(sender, LinkLabel).Text)
        Catch ex As Exception
            MsgBox("開くことができません" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Attachment-related labels follow the same dirty-marking rule as the other fields.
    ''' </summary>
    Private Sub Label3_0_1_2_TextChanged(sender As Object, e As EventArgs) Handles Label3_0.TextChanged, Label3_1.TextChanged, Label3_2.TextChanged
        If loadSw = False Then Exit Sub
        If EventOkFlag = False Then Exit Sub

        TreeView1.Enabled = False
        CancelBtn.Enabled = True
        SaveBtn.Enabled = True
    End Sub

#Region "ボタン操作"
    Private Sub IDCopyBtn_Click(sender As Object, e As EventArgs) Handles IDCopyBtn.Click
        ' Copies the first of the two ID boxes, the one that is validated and saved.
        ClipboardCopySub(TextBox2_0.Text)
    End Sub

    Private Sub PWDCopyBtn_Click(sender As Object, e As EventArgs) Handles PWDCopyBtn.Click
        ClipboardCopySub(TextBox3_0.Text)
    End Sub

    Private Sub PasteBtn_Click(sender As Object, e As EventArgs) Handles PasteBtn.Click
        Dim message As String
        message = "現在、カーソルが置かれている項目とその次に位置する項目に、ID相当データとパスワード相当データを貼り付けます。"
        message &= vbNewLine & vbNewLine & "徒然IDKeeper.NXのすぐ下に貼り付け先のウィンドウを置いて下さい。"
        message &= vbNewLine & vbNewLine & "貼り付ける直前、徒然IDKeeper.NXは最小化されます。"
        message &= vbNewLine & vbNewLine & "貼り付けを行なってもいいですか？"
        If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            Try
                ' Minimizing hands focus to the window beneath. DoEvents lets that happen before
                ' any keystrokes are sent.
                Me.WindowState = FormWindowState.Minimized
                Application.DoEvents()
                ' SendKeys treats + ^ % ~ ( ) { } [ ] as commands, so each is wrapped in braces to
                ' be typed literally. For example, "a+b" is sent as "a{+}b".
                SendKeys.Send(Regex.Replace(TextBox2_0.Text, "[+^%~(){}\[\]]", "{$0}"))
                Application.DoEvents()
                ' Tab moves the target window's focus to the next field, where the password is
                ' typed.
                SendKeys.Send(vbTab)
                Application.DoEvents()
                SendKeys.Send(Regex.Replace(TextBox3_0.Text, "[+^%~(){}\[\]]", "{$0}"))
            Catch ex As Exception
                MsgBox("貼り付け操作に失敗しました", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            End Try
        End If
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Dim message As String
        message = "入力したデータが失われる可能性があります。" & vbNewLine & "キャンセルしてもいいですか？"
        If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            ' Clearing the selection and hiding the panel abandons the edit. The database is not
            ' touched.
            TreeView1.SelectedNode = Nothing
            TreeView1.Enabled = True
            GroupBox1.Visible = False
            CancelBtn.Enabled = False
            SaveBtn.Enabled = False
        End If
    End Sub

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        DataSaveEngineSub()
    End Sub

#End Region

    ''' <summary>
    ''' Tree changes happen only after validation and the database write both succeed. Case 1 adds a
    ''' node for a new record, and case 2 renames and retags the selected node.
    ''' </summary>
    Private Sub DataSaveEngineSub()
        If doDatacheckAndUpdate() = True Then
            Select Case SyoriSw
                Case 1
                    Dim newNode As New TreeNode
                    newNode.ImageIndex = MemoIcon_Normal
                    newNode.SelectedImageIndex = MemoIcon_Normal
                    newNode.Text = TextBox1.Text
                    ' KeySave was just set to the new key by the insert in doDatacheckAndUpdate.
                    newNode.Tag = "file" & "/" & KeySave & "/" & BunruiSave
                    ' A new record in ROOT goes to index 0 and the whole tree is then rebuilt by
                    ' TreeviewInitSub. In any other folder the node is appended and the folder is
                    ' expanded.
                    If BunruiSave = "ROOT" Then
                        TreeView1.SelectedNode.Nodes.Insert(0, newNode)
                    Else
                        TreeView1.SelectedNode.Nodes.Add(newNode)
                    End If
                    If BunruiSave = "ROOT" Then
                        TreeviewInitSub()
                    Else
                        TreeView1.SelectedNode.Expand()
                    End If

                Case 2
                    TreeView1.SelectedNode.Text = TextBox1.Text
                    TreeView1.SelectedNode.Tag = "file" & "/" & KeySave & "/" & BunruiSave
                    ' Clearing the selection leaves no record highlighted after the edit.
                    TreeView1.SelectedNode = Nothing
            End Select

            TreeView1.Enabled = True
            GroupBox1.Visible = False
            CancelBtn.Enabled = False
            SaveBtn.Enabled = False
        End If
    End Sub

    Private Function doDatacheckAndUpdate() As Boolean
        ' The placeholder （選択） means no title has been chosen, so it is treated as empty.
        Dim idName As String = IIf(ComboBox1.Text = "（選択）", "", ComboBox1.Text)
        Dim pwdName As String = IIf(ComboBox2.Text = "（選択）", "", ComboBox2.Text)

        ' Checks run in a fixed order, and the first failure returns False. A name is required. An
        ' ID needs a title, must match its confirmation box, and if empty needs a Yes to proceed.
        ' The password follows the same three rules.
        If TextBox1.Text = "" Then
            MsgBox("ＩＤの名前（対象）を入力して下さい", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            doDatacheckAndUpdate = False
            Exit Function
        End If
        If TextBox2_0.Text <> "" Then
            If idName = "" Then
                MsgBox("ＩＤのタイトルが設定されていません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                doDatacheckAndUpdate = False
                Exit Function
            End If
        End If
        If TextBox2_0.Text <> TextBox2_1.Text Then
            MsgBox("ＩＤが等しくありません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            doDatacheckAndUpdate = False
            Exit Function
        End If
        If TextBox2_0.Text = "" Then
            If MsgBox("ＩＤが未入力です。いいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.No Then
                doDatacheckAndUpdate = False
                Exit Function
            End If
        End If
        If TextBox3_0.Text <> "" Then
            If pwdName = "" Then
                MsgBox("パスワードのタイトルが設定されていません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                doDatacheckAndUpdate = False
                Exit Function
            End If
        End If
        If TextBox3_0.Text <> TextBox3_1.Text Then
            MsgBox("パスワードが等しくありません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            doDatacheckAndUpdate = False
            Exit Function
        End If
        If TextBox3_0.Text = "" Then
            If MsgBox("パスワードが未入力です。いいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName) = MsgBoxResult.No Then
                doDatacheckAndUpdate = False
                Exit Function
            End If
        End If
        ' The confirmation check compares untrimmed text, while the stored value is trimmed and
        ' then passed through encryptSub. Whatever strID holds after that call is what gets
        ' written.
        Dim strID As String = Trim(TextBox2_0.Text)
        encryptSub(strID)
        Dim strPWD As String = Trim(TextBox3_0.Text)
        encryptSub(strPWD)
        If Trim(TextBox4.Text).ToLower = "http://" Then TextBox4.Text = ""

        ' The result stays False unless the insert or the update below succeeds.
        doDatacheckAndUpdate = False
        Select Case SyoriSw
            Case 1
                Try
                    oleCn.Open()

                    ' The whole table is loaded so a new row can be added. The command builder
                    ' then derives the INSERT from this SELECT.
                    oleDa = New OleDbDataAdapter
                    oleDa.SelectCommand = New OleDbCommand("SELECT * FROM IDPasswordtbl", oleCn)
                    dtSet = New DataSet("dataset")
                    oleDa.Fill(dtSet, "dtSetTable")
                    dtTable = dtSet.Tables("dtSetTable")

                    dtRow = dtTable.NewRow()
                    ' The key is the current time to the second in yyMMddHHmmss form, 12 digits.
                    ' Two saves within the same second produce the same Key1.
                    KeySave = Now.ToString("yyMMddHHmmss")
                    dtRow("Key1") = KeySave
                    dtRow("分類") = BunruiSave
                    dtRow("名称") = Trim(TextBox1.Text)
                    dtRow("URL") = TextBox4.Text
                    dtRow("ID名") = idName
                    dtRow("ID") = strID
                    dtRow("Password名") = pwdName
                    dtRow("Password1") = strPWD
                    dtRow("補足事項") = Trim(TextBox6.Text)
                    dtRow("Link1") = Trim(LinkLabel3_0.Text)
                    dtRow("Link2") = Trim(LinkLabel3_1.Text)
                    dtRow("Link3") = Trim(LinkLabel3_2.Text)
                    dtRow("自動入力区分") = 0
                    ' The registration date is stored as text in yyyy/MM/dd form.
                    dtRow("登録日") = DateTimePicker1.Value.ToString("yyyy/MM/dd")
                    dtTable.Rows.Add(dtRow)
                    ' The builder must exist before Update so the adapter gets an insert command
                    ' for the added row.
                    Dim oleCB As OleDbCommandBuilder = New OleDbCommandBuilder(oleDa)
                    oleDa.Update(dtSet, "dtSetTable")
                    doDatacheckAndUpdate = True
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                End Try
                dtSet.Dispose()
                oleDa.Dispose()
                oleCn.Close()

            Case 2
                Try
                    oleCn.Open()

                    ' 自動入力区分 and 登録日 are written into the SQL text rather than bound. That leaves
                    ' eleven ? markers in the SET list and one in WHERE, matching the twelve
                    ' parameters below in order.
                    Dim oleCmdText As String = "UPDATE IDPasswordTbl SET"
                    oleCmdText &= " 分類=?,"
                    oleCmdText &= " 名称=?,"
                    oleCmdText &= " URL=?,"
                    oleCmdText &= " ID名=?,"
                    oleCmdText &= " ID=?,"
                    oleCmdText &= " Password名=?,"
                    oleCmdText &= " Password1=?,"
                    oleCmdText &= " 補足事項=?,"
                    oleCmdText &= " Link1=?,"
                    oleCmdText &= " Link2=?,"
                    oleCmdText &= " Link3=?,"
                    oleCmdText &= " 自動入力区分=0,"
                    ' The #...# delimiters make this a date literal in Access SQL.
                    oleCmdText &= " 登録日=#" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "#"
                    oleCmdText &= " WHERE Key1=?"

                    oleCmd = New OleDbCommand(oleCmdText, oleCn)
                    oleCmd.Parameters.AddWithValue("@分類", BunruiSave)
                    oleCmd.Parameters.AddWithValue("@名称", Trim(TextBox1.Text))
                    oleCmd.Parameters.AddWithValue("@URL", TextBox4.Text)
                    oleCmd.Parameters.AddWithValue("@ID名", idName)
                    oleCmd.Parameters.AddWithValue("@ID", strID)
                    oleCmd.Parameters.AddWithValue("@Password名", pwdName)
                    oleCmd.Parameters.AddWithValue("@Password1", strPWD)
                    oleCmd.Parameters.AddWithValue("@補足事項", Trim(TextBox6.Text))
                    oleCmd.Parameters.AddWithValue("@Link1", Trim(LinkLabel3_0.Text))
                    oleCmd.Parameters.AddWithValue("@Link2", Trim(LinkLabel3_1.Text))
                    oleCmd.Parameters.AddWithValue("@Link3", Trim(LinkLabel3_2.Text))
                    oleCmd.Parameters.AddWithValue("@Key1", KeySave)

                    oleCmd.ExecuteNonQuery()
                    doDatacheckAndUpdate = True
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
                End Try
                oleCmd.Dispose()
                oleCn.Close()
        End Select
    End Function

    Private Sub InputAreaInitSub()
        ' Clearing EventOkFlag keeps the field resets below from marking the entry as edited.
        EventOkFlag = False

        GroupBox1.Text = ""

        ComboBox1.Text = ""
        ComboBox2.Text = ""

        TextBox1.Text = ""
        TextBox4.Text = "http://"
        LinkLabel1.Text = "http://"

        TextBox2_0.Text = ""
        TextBox2_1.Text = ""
        TextBox3_0.Text = ""
        TextBox3_1.Text = ""

        TextBox6.Text = ""

        LinkLabel3_0.Text = ""
        LinkLabel3_1.Text = ""
        LinkLabel3_2.Text = ""

        DateTimePicker1.Value = Today

        EventOkFlag = True

        ' The buttons are disabled after EventOkFlag is restored, so a fresh panel starts with no
        ' pending edit.
        CancelBtn.Enabled = False
        SaveBtn.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the text on the clipboard without keeping it after the application exits, then reads it
    ''' back. The status bar shows the copied value with line breaks removed, or a failure message
    ''' if no text is present.
    ''' </summary>
    Private Sub ClipboardCopySub(text As String)
        ' クリップボードに文字列をコピーする
        Clipboard.SetDataObject(text, False)

        ' クリップボードからデータを取得する
        Dim iData As IDataObject = Clipboard.GetDataObject()

        If iData.GetDataPresent(DataFormats.Text) Then
            ssLabel3.Text = "'" & Replace(CStr(iData.GetData(DataFormats.Text)), vbNewLine, "") & "' をクリップボードにコピーしました"
        Else
            ssLabel3.Text = "クリップボードへのコピーが失敗しました"
        End If
    End Sub

    Private Sub PreviewSub()
        ' PrintEditSub runs first. The font is then recreated, with the previous one disposed, and
        ' printPosition is reset to 0 so the preview starts from the beginning.
        PrintEditSub()

        If printFont IsNot Nothing Then printFont.Dispose()
        printFont = New Font("メイリオ", 9, FontStyle.Regular)
        printPosition = 0

        Using dlg As New PrintPreviewDialog
            Try
                ' Page settings are replaced with defaults on every preview, discarding earlier
                ' page setup choices.
                PageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings() ' 新しいページ設定で初期化（PageSetupDialogの設定をリセットします）
                dlg.Document = PrintDocument1
                dlg.StartPosition = FormStartPosition.CenterParent
                ' The preview window is sized to 70% of the primary screen in each direction.
                dlg.Size = New Size(CInt(Screen.PrimaryScreen.Bounds.Width * 0.7), CInt(Screen.PrimaryScreen.Bounds.Height * 0.7))
                dlg.ShowDialog()
            Catch ex As Exception
                MsgBox("プレビュー中に異常が発生しました。" & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.ProductName)
            End Try
        End Using
    End Sub
End Class
