Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Image7 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Image1_0 = New System.Windows.Forms.PictureBox()
        Me.Image1_1 = New System.Windows.Forms.PictureBox()
        Me.Image1_2 = New System.Windows.Forms.PictureBox()
        Me.Label3_0 = New System.Windows.Forms.Label()
        Me.Label3_1 = New System.Windows.Forms.Label()
        Me.Label3_2 = New System.Windows.Forms.Label()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTbAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTbHenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTbDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.csIDAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.csIDHenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.csIDDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PWDCopyBtn = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.IDCopyBtn = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PasteBtn = New System.Windows.Forms.Button()
        Me.LinkLabel3_2 = New System.Windows.Forms.LinkLabel()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.LinkLabel3_1 = New System.Windows.Forms.LinkLabel()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.LinkLabel3_0 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.linkBtn3_2 = New System.Windows.Forms.Button()
        Me.linkBtn3_1 = New System.Windows.Forms.Button()
        Me.linkBtn3_0 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox3_1 = New System.Windows.Forms.TextBox()
        Me.TextBox2_1 = New System.Windows.Forms.TextBox()
        Me.TextBox3_0 = New System.Windows.Forms.TextBox()
        Me.TextBox2_0 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelpOya = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPrintOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPageSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Indent = 15
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(197, 405)
        Me.TreeView1.TabIndex = 38
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.Image7)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Image1_0)
        Me.Panel1.Controls.Add(Me.Image1_1)
        Me.Panel1.Controls.Add(Me.Image1_2)
        Me.Panel1.Controls.Add(Me.Label3_0)
        Me.Panel1.Controls.Add(Me.Label3_1)
        Me.Panel1.Controls.Add(Me.Label3_2)
        Me.Panel1.Controls.Add(Me.Image4)
        Me.Panel1.Controls.Add(Me.Image5)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(67, 450)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(697, 401)
        Me.Panel1.TabIndex = 40
        Me.Panel1.TabStop = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(656, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.Location = New System.Drawing.Point(574, 360)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(56, 18)
        Me.LinkLabel2.TabIndex = 30
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "リセット"
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'Image7
        '
        Me.Image7.BackColor = System.Drawing.Color.Transparent
        Me.Image7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image7.Image = CType(resources.GetObject("Image7.Image"), System.Drawing.Image)
        Me.Image7.Location = New System.Drawing.Point(252, 288)
        Me.Image7.Name = "Image7"
        Me.Image7.Size = New System.Drawing.Size(200, 100)
        Me.Image7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image7.TabIndex = 0
        Me.Image7.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(37, 360)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(380, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "開錠キーを設定してある場合は上のダイヤルでキーを入力して下さい"
        '
        'Image1_0
        '
        Me.Image1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image1_0.Image = CType(resources.GetObject("Image1_0.Image"), System.Drawing.Image)
        Me.Image1_0.Location = New System.Drawing.Point(48, 240)
        Me.Image1_0.Name = "Image1_0"
        Me.Image1_0.Size = New System.Drawing.Size(60, 60)
        Me.Image1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1_0.TabIndex = 22
        Me.Image1_0.TabStop = False
        '
        'Image1_1
        '
        Me.Image1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image1_1.Image = CType(resources.GetObject("Image1_1.Image"), System.Drawing.Image)
        Me.Image1_1.Location = New System.Drawing.Point(116, 240)
        Me.Image1_1.Name = "Image1_1"
        Me.Image1_1.Size = New System.Drawing.Size(60, 60)
        Me.Image1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1_1.TabIndex = 23
        Me.Image1_1.TabStop = False
        '
        'Image1_2
        '
        Me.Image1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image1_2.Image = CType(resources.GetObject("Image1_2.Image"), System.Drawing.Image)
        Me.Image1_2.Location = New System.Drawing.Point(184, 240)
        Me.Image1_2.Name = "Image1_2"
        Me.Image1_2.Size = New System.Drawing.Size(60, 60)
        Me.Image1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1_2.TabIndex = 24
        Me.Image1_2.TabStop = False
        '
        'Label3_0
        '
        Me.Label3_0.AutoSize = True
        Me.Label3_0.BackColor = System.Drawing.Color.Transparent
        Me.Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_0.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3_0.Location = New System.Drawing.Point(48, 304)
        Me.Label3_0.Name = "Label3_0"
        Me.Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_0.Size = New System.Drawing.Size(43, 17)
        Me.Label3_0.TabIndex = 20
        Me.Label3_0.Text = "Label3"
        Me.Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_1
        '
        Me.Label3_1.AutoSize = True
        Me.Label3_1.BackColor = System.Drawing.Color.Transparent
        Me.Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3_1.Location = New System.Drawing.Point(116, 304)
        Me.Label3_1.Name = "Label3_1"
        Me.Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_1.Size = New System.Drawing.Size(43, 17)
        Me.Label3_1.TabIndex = 19
        Me.Label3_1.Text = "Label3"
        Me.Label3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3_2
        '
        Me.Label3_2.AutoSize = True
        Me.Label3_2.BackColor = System.Drawing.Color.Transparent
        Me.Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3_2.Location = New System.Drawing.Point(184, 304)
        Me.Label3_2.Name = "Label3_2"
        Me.Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_2.Size = New System.Drawing.Size(43, 17)
        Me.Label3_2.TabIndex = 18
        Me.Label3_2.Text = "Label3"
        Me.Label3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Image4
        '
        Me.Image4.BackColor = System.Drawing.Color.Transparent
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(40, 56)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(300, 62)
        Me.Image4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image4.TabIndex = 25
        Me.Image4.TabStop = False
        '
        'Image5
        '
        Me.Image5.BackColor = System.Drawing.Color.Transparent
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(256, 240)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(75, 75)
        Me.Image5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image5.TabIndex = 26
        Me.Image5.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1, Me.ssLabel2, Me.ssLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 457)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(879, 22)
        Me.StatusStrip1.TabIndex = 42
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssLabel1
        '
        Me.ssLabel1.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(51, 17)
        Me.ssLabel1.Text = "ssLabel1"
        Me.ssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel2
        '
        Me.ssLabel2.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(51, 17)
        Me.ssLabel2.Text = "ssLabel2"
        Me.ssLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel3
        '
        Me.ssLabel3.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Size = New System.Drawing.Size(732, 17)
        Me.ssLabel3.Spring = True
        Me.ssLabel3.Text = "ssLabel3"
        Me.ssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTbAdd, Me.csTbHenko, Me.csTbDelete, Me.ToolStripSeparator10, Me.csIDAdd, Me.csIDHenko, Me.csIDDelete})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(146, 142)
        '
        'csTbAdd
        '
        Me.csTbAdd.Image = CType(resources.GetObject("csTbAdd.Image"), System.Drawing.Image)
        Me.csTbAdd.Name = "csTbAdd"
        Me.csTbAdd.Size = New System.Drawing.Size(145, 22)
        Me.csTbAdd.Text = "分類の追加"
        '
        'csTbHenko
        '
        Me.csTbHenko.Image = CType(resources.GetObject("csTbHenko.Image"), System.Drawing.Image)
        Me.csTbHenko.Name = "csTbHenko"
        Me.csTbHenko.Size = New System.Drawing.Size(145, 22)
        Me.csTbHenko.Text = "分類名の変更"
        '
        'csTbDelete
        '
        Me.csTbDelete.Image = CType(resources.GetObject("csTbDelete.Image"), System.Drawing.Image)
        Me.csTbDelete.Name = "csTbDelete"
        Me.csTbDelete.Size = New System.Drawing.Size(145, 22)
        Me.csTbDelete.Text = "分類の削除"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(142, 6)
        '
        'csIDAdd
        '
        Me.csIDAdd.Image = CType(resources.GetObject("csIDAdd.Image"), System.Drawing.Image)
        Me.csIDAdd.Name = "csIDAdd"
        Me.csIDAdd.Size = New System.Drawing.Size(145, 22)
        Me.csIDAdd.Text = "IDデータの追加"
        '
        'csIDHenko
        '
        Me.csIDHenko.Image = CType(resources.GetObject("csIDHenko.Image"), System.Drawing.Image)
        Me.csIDHenko.Name = "csIDHenko"
        Me.csIDHenko.Size = New System.Drawing.Size(145, 22)
        Me.csIDHenko.Text = "IDデータの変更"
        '
        'csIDDelete
        '
        Me.csIDDelete.Image = CType(resources.GetObject("csIDDelete.Image"), System.Drawing.Image)
        Me.csIDDelete.Name = "csIDDelete"
        Me.csIDDelete.Size = New System.Drawing.Size(145, 22)
        Me.csIDDelete.Text = "IDデータの削除"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(855, 405)
        Me.SplitContainer1.SplitterDistance = 197
        Me.SplitContainer1.TabIndex = 45
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.PWDCopyBtn)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.IDCopyBtn)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.PasteBtn)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3_2)
        Me.GroupBox1.Controls.Add(Me.CancelBtn)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3_1)
        Me.GroupBox1.Controls.Add(Me.SaveBtn)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3_0)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.linkBtn3_2)
        Me.GroupBox1.Controls.Add(Me.linkBtn3_1)
        Me.GroupBox1.Controls.Add(Me.linkBtn3_0)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.TextBox3_1)
        Me.GroupBox1.Controls.Add(Me.TextBox2_1)
        Me.GroupBox1.Controls.Add(Me.TextBox3_0)
        Me.GroupBox1.Controls.Add(Me.TextBox2_0)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Image2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(20, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(610, 400)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "登録項目"
        '
        'PWDCopyBtn
        '
        Me.PWDCopyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PWDCopyBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PWDCopyBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PWDCopyBtn.Image = CType(resources.GetObject("PWDCopyBtn.Image"), System.Drawing.Image)
        Me.PWDCopyBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PWDCopyBtn.Location = New System.Drawing.Point(128, 361)
        Me.PWDCopyBtn.Name = "PWDCopyBtn"
        Me.PWDCopyBtn.Size = New System.Drawing.Size(112, 26)
        Me.PWDCopyBtn.TabIndex = 45
        Me.PWDCopyBtn.Text = "ﾊﾟｽﾜｰﾄﾞのｺﾋﾟｰ"
        Me.PWDCopyBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PWDCopyBtn.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox4.Location = New System.Drawing.Point(132, 59)
        Me.TextBox4.MaxLength = 0
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(416, 25)
        Me.TextBox4.TabIndex = 2
        Me.TextBox4.Text = "TextBox4"
        '
        'IDCopyBtn
        '
        Me.IDCopyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IDCopyBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IDCopyBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IDCopyBtn.Image = CType(resources.GetObject("IDCopyBtn.Image"), System.Drawing.Image)
        Me.IDCopyBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.IDCopyBtn.Location = New System.Drawing.Point(15, 361)
        Me.IDCopyBtn.Name = "IDCopyBtn"
        Me.IDCopyBtn.Size = New System.Drawing.Size(112, 26)
        Me.IDCopyBtn.TabIndex = 45
        Me.IDCopyBtn.Text = "IDのｺﾋﾟｰ"
        Me.IDCopyBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.IDCopyBtn.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "yyyy/MM/dd"
        Me.DateTimePicker1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(132, 224)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(116, 25)
        Me.DateTimePicker1.TabIndex = 10
        Me.DateTimePicker1.Value = New Date(2006, 7, 1, 0, 0, 0, 0)
        '
        'PasteBtn
        '
        Me.PasteBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PasteBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PasteBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PasteBtn.Image = CType(resources.GetObject("PasteBtn.Image"), System.Drawing.Image)
        Me.PasteBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PasteBtn.Location = New System.Drawing.Point(241, 361)
        Me.PasteBtn.Name = "PasteBtn"
        Me.PasteBtn.Size = New System.Drawing.Size(124, 26)
        Me.PasteBtn.TabIndex = 44
        Me.PasteBtn.Text = "IDとﾊﾟｽﾜｰﾄﾞ貼付"
        Me.PasteBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PasteBtn.UseVisualStyleBackColor = True
        '
        'LinkLabel3_2
        '
        Me.LinkLabel3_2.AutoEllipsis = True
        Me.LinkLabel3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabel3_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel3_2.Location = New System.Drawing.Point(132, 308)
        Me.LinkLabel3_2.Name = "LinkLabel3_2"
        Me.LinkLabel3_2.Size = New System.Drawing.Size(368, 20)
        Me.LinkLabel3_2.TabIndex = 35
        Me.LinkLabel3_2.TabStop = True
        Me.LinkLabel3_2.Text = "LinkLabel3_2"
        Me.LinkLabel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CancelBtn.Image = CType(resources.GetObject("CancelBtn.Image"), System.Drawing.Image)
        Me.CancelBtn.Location = New System.Drawing.Point(366, 361)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(92, 26)
        Me.CancelBtn.TabIndex = 43
        Me.CancelBtn.Text = "ｷｬﾝｾﾙ"
        Me.CancelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'LinkLabel3_1
        '
        Me.LinkLabel3_1.AutoEllipsis = True
        Me.LinkLabel3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabel3_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel3_1.Location = New System.Drawing.Point(132, 284)
        Me.LinkLabel3_1.Name = "LinkLabel3_1"
        Me.LinkLabel3_1.Size = New System.Drawing.Size(368, 20)
        Me.LinkLabel3_1.TabIndex = 34
        Me.LinkLabel3_1.TabStop = True
        Me.LinkLabel3_1.Text = "LinkLabel3_1"
        Me.LinkLabel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveBtn
        '
        Me.SaveBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SaveBtn.Image = CType(resources.GetObject("SaveBtn.Image"), System.Drawing.Image)
        Me.SaveBtn.Location = New System.Drawing.Point(458, 361)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(92, 26)
        Me.SaveBtn.TabIndex = 43
        Me.SaveBtn.Text = "保存"
        Me.SaveBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'LinkLabel3_0
        '
        Me.LinkLabel3_0.AutoEllipsis = True
        Me.LinkLabel3_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabel3_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel3_0.Location = New System.Drawing.Point(132, 260)
        Me.LinkLabel3_0.Name = "LinkLabel3_0"
        Me.LinkLabel3_0.Size = New System.Drawing.Size(368, 20)
        Me.LinkLabel3_0.TabIndex = 33
        Me.LinkLabel3_0.TabStop = True
        Me.LinkLabel3_0.Text = "LinkLabel3_0"
        Me.LinkLabel3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoEllipsis = True
        Me.LinkLabel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(132, 87)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(416, 20)
        Me.LinkLabel1.TabIndex = 32
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'linkBtn3_2
        '
        Me.linkBtn3_2.BackColor = System.Drawing.SystemColors.Control
        Me.linkBtn3_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkBtn3_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkBtn3_2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.linkBtn3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.linkBtn3_2.Location = New System.Drawing.Point(501, 307)
        Me.linkBtn3_2.Name = "linkBtn3_2"
        Me.linkBtn3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.linkBtn3_2.Size = New System.Drawing.Size(47, 24)
        Me.linkBtn3_2.TabIndex = 13
        Me.linkBtn3_2.Text = "参照"
        Me.linkBtn3_2.UseVisualStyleBackColor = False
        '
        'linkBtn3_1
        '
        Me.linkBtn3_1.BackColor = System.Drawing.SystemColors.Control
        Me.linkBtn3_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkBtn3_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkBtn3_1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.linkBtn3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.linkBtn3_1.Location = New System.Drawing.Point(502, 283)
        Me.linkBtn3_1.Name = "linkBtn3_1"
        Me.linkBtn3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.linkBtn3_1.Size = New System.Drawing.Size(47, 24)
        Me.linkBtn3_1.TabIndex = 12
        Me.linkBtn3_1.Text = "参照"
        Me.linkBtn3_1.UseVisualStyleBackColor = False
        '
        'linkBtn3_0
        '
        Me.linkBtn3_0.BackColor = System.Drawing.SystemColors.Control
        Me.linkBtn3_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkBtn3_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.linkBtn3_0.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.linkBtn3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.linkBtn3_0.Location = New System.Drawing.Point(502, 259)
        Me.linkBtn3_0.Name = "linkBtn3_0"
        Me.linkBtn3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.linkBtn3_0.Size = New System.Drawing.Size(47, 24)
        Me.linkBtn3_0.TabIndex = 11
        Me.linkBtn3_0.Text = "参照"
        Me.linkBtn3_0.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(16, 144)
        Me.ComboBox2.MaxDropDownItems = 20
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(113, 26)
        Me.ComboBox2.TabIndex = 6
        Me.ComboBox2.Text = "ComboBox2"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(16, 116)
        Me.ComboBox1.MaxDropDownItems = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(113, 26)
        Me.ComboBox1.TabIndex = 3
        Me.ComboBox1.Text = "ComboBox1"
        '
        'TextBox6
        '
        Me.TextBox6.AcceptsReturn = True
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox6.Location = New System.Drawing.Point(132, 176)
        Me.TextBox6.MaxLength = 0
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(416, 44)
        Me.TextBox6.TabIndex = 9
        Me.TextBox6.Text = "TextBox6"
        '
        'TextBox3_1
        '
        Me.TextBox3_1.AcceptsReturn = True
        Me.TextBox3_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox3_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox3_1.Location = New System.Drawing.Point(372, 144)
        Me.TextBox3_1.MaxLength = 0
        Me.TextBox3_1.Name = "TextBox3_1"
        Me.TextBox3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3_1.Size = New System.Drawing.Size(176, 25)
        Me.TextBox3_1.TabIndex = 8
        Me.TextBox3_1.Text = "TextBox3_1"
        '
        'TextBox2_1
        '
        Me.TextBox2_1.AcceptsReturn = True
        Me.TextBox2_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox2_1.Location = New System.Drawing.Point(372, 116)
        Me.TextBox2_1.MaxLength = 0
        Me.TextBox2_1.Name = "TextBox2_1"
        Me.TextBox2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2_1.Size = New System.Drawing.Size(176, 25)
        Me.TextBox2_1.TabIndex = 5
        Me.TextBox2_1.Text = "TextBox2_1"
        '
        'TextBox3_0
        '
        Me.TextBox3_0.AcceptsReturn = True
        Me.TextBox3_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox3_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox3_0.Location = New System.Drawing.Point(132, 144)
        Me.TextBox3_0.MaxLength = 0
        Me.TextBox3_0.Name = "TextBox3_0"
        Me.TextBox3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3_0.Size = New System.Drawing.Size(176, 25)
        Me.TextBox3_0.TabIndex = 7
        Me.TextBox3_0.Text = "TextBox3_0"
        '
        'TextBox2_0
        '
        Me.TextBox2_0.AcceptsReturn = True
        Me.TextBox2_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2_0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox2_0.Location = New System.Drawing.Point(132, 116)
        Me.TextBox2_0.MaxLength = 0
        Me.TextBox2_0.Name = "TextBox2_0"
        Me.TextBox2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2_0.Size = New System.Drawing.Size(176, 25)
        Me.TextBox2_0.TabIndex = 4
        Me.TextBox2_0.Text = "TextBox2_0"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBox1.Location = New System.Drawing.Point(132, 30)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(300, 25)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "TextBox1"
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(34, 279)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(32, 30)
        Me.Image2.TabIndex = 31
        Me.Image2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(70, 284)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(56, 18)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "添付資料"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(70, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(56, 18)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "補足事項"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(82, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "ＵＲＬ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(328, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(42, 18)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "(確認)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(328, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(42, 18)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "(確認)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(82, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "登録日"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(68, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(58, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "IDの名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExit, Me.mnPrintOpe, Me.mnExport, Me.mnTool, Me.mnHelpOya})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(879, 24)
        Me.MenuStrip1.TabIndex = 46
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnExit
        '
        Me.mnExit.Image = CType(resources.GetObject("mnExit.Image"), System.Drawing.Image)
        Me.mnExit.Name = "mnExit"
        Me.mnExit.Size = New System.Drawing.Size(65, 20)
        Me.mnExit.Text = "閉じる"
        '
        'mnExport
        '
        Me.mnExport.Image = CType(resources.GetObject("mnExport.Image"), System.Drawing.Image)
        Me.mnExport.Name = "mnExport"
        Me.mnExport.Size = New System.Drawing.Size(88, 20)
        Me.mnExport.Text = "エクスポート"
        '
        'mnTool
        '
        Me.mnTool.Image = CType(resources.GetObject("mnTool.Image"), System.Drawing.Image)
        Me.mnTool.Name = "mnTool"
        Me.mnTool.Size = New System.Drawing.Size(83, 20)
        Me.mnTool.Text = "環境設定"
        '
        'mnHelpOya
        '
        Me.mnHelpOya.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHelp, Me.mnVersion})
        Me.mnHelpOya.Image = CType(resources.GetObject("mnHelpOya.Image"), System.Drawing.Image)
        Me.mnHelpOya.Name = "mnHelpOya"
        Me.mnHelpOya.Size = New System.Drawing.Size(64, 20)
        Me.mnHelpOya.Text = "ヘルプ"
        '
        'mnHelp
        '
        Me.mnHelp.Image = CType(resources.GetObject("mnHelp.Image"), System.Drawing.Image)
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.Size = New System.Drawing.Size(156, 22)
        Me.mnHelp.Text = "操作方法の説明"
        '
        'mnVersion
        '
        Me.mnVersion.Image = CType(resources.GetObject("mnVersion.Image"), System.Drawing.Image)
        Me.mnVersion.Name = "mnVersion"
        Me.mnVersion.Size = New System.Drawing.Size(156, 22)
        Me.mnVersion.Text = "バージョン情報"
        '
        'mnPrintOpe
        '
        Me.mnPrintOpe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnPrint, Me.mnPreview, Me.mnPageSet})
        Me.mnPrintOpe.Image = CType(resources.GetObject("mnPrintOpe.Image"), System.Drawing.Image)
        Me.mnPrintOpe.Name = "mnPrintOpe"
        Me.mnPrintOpe.Size = New System.Drawing.Size(83, 20)
        Me.mnPrintOpe.Text = "印刷操作"
        '
        'mnPrint
        '
        Me.mnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnPrint.Image = CType(resources.GetObject("mnPrint.Image"), System.Drawing.Image)
        Me.mnPrint.Name = "mnPrint"
        Me.mnPrint.Size = New System.Drawing.Size(126, 22)
        Me.mnPrint.Text = "印刷"
        '
        'mnPreview
        '
        Me.mnPreview.Image = CType(resources.GetObject("mnPreview.Image"), System.Drawing.Image)
        Me.mnPreview.Name = "mnPreview"
        Me.mnPreview.Size = New System.Drawing.Size(126, 22)
        Me.mnPreview.Text = "プレビュー"
        '
        'mnPageSet
        '
        Me.mnPageSet.Image = CType(resources.GetObject("mnPageSet.Image"), System.Drawing.Image)
        Me.mnPageSet.Name = "mnPageSet"
        Me.mnPageSet.Size = New System.Drawing.Size(126, 22)
        Me.mnPageSet.Text = "ページ設定"
        '
        'Form1
        '
        Me.AcceptButton = Me.SaveBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(879, 479)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(874, 514)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "徒然IDKeeper.NX"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
