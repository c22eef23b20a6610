<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1_0 = New System.Windows.Forms.ComboBox()
        Me.NumericUpdown1_0 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1_1 = New System.Windows.Forms.ComboBox()
        Me.NumericUpdown1_1 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1_2 = New System.Windows.Forms.ComboBox()
        Me.NumericUpdown1_2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.docFolderBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.rootFolderBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(456, 110)
        Me.GroupBox1.Text = "表示と出力"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 28)
        Me.Label2.Text = "背景色（クリックで選択）"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.GroupBox1.Controls.Add(Me.Label2)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Location = New System.Drawing.Point(190, 24)
        Me.Label1.Size = New System.Drawing.Size(60, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.GroupBox1.Controls.Add(Me.Label1)
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 54)
        Me.CheckBox2.Text = "印刷・エクスポートでパスワードを伏せる"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 3
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(16, 80)
        Me.CheckBox3.Text = "ゲートを開かずに起動する"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 4
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Location = New System.Drawing.Point(12, 128)
        Me.GroupBox2.Size = New System.Drawing.Size(456, 96)
        Me.GroupBox2.Text = "開錠キー"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 5
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 24)
        Me.CheckBox1.Text = "開錠キーを使用する"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 6
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        '
        'ComboBox1_0
        '
        Me.ComboBox1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1_0.Location = New System.Drawing.Point(16, 54)
        Me.ComboBox1_0.Size = New System.Drawing.Size(84, 26)
        Me.ComboBox1_0.Name = "ComboBox1_0"
        Me.ComboBox1_0.TabIndex = 7
        Me.GroupBox2.Controls.Add(Me.ComboBox1_0)
        '
        'NumericUpdown1_0
        '
        Me.NumericUpdown1_0.Location = New System.Drawing.Point(104, 54)
        Me.NumericUpdown1_0.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpdown1_0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_0.Size = New System.Drawing.Size(40, 25)
        Me.NumericUpdown1_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_0.Name = "NumericUpdown1_0"
        Me.NumericUpdown1_0.TabIndex = 8
        Me.GroupBox2.Controls.Add(Me.NumericUpdown1_0)
        '
        'ComboBox1_1
        '
        Me.ComboBox1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1_1.Location = New System.Drawing.Point(162, 54)
        Me.ComboBox1_1.Size = New System.Drawing.Size(84, 26)
        Me.ComboBox1_1.Name = "ComboBox1_1"
        Me.ComboBox1_1.TabIndex = 9
        Me.GroupBox2.Controls.Add(Me.ComboBox1_1)
        '
        'NumericUpdown1_1
        '
        Me.NumericUpdown1_1.Location = New System.Drawing.Point(250, 54)
        Me.NumericUpdown1_1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpdown1_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_1.Size = New System.Drawing.Size(40, 25)
        Me.NumericUpdown1_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_1.Name = "NumericUpdown1_1"
        Me.NumericUpdown1_1.TabIndex = 10
        Me.GroupBox2.Controls.Add(Me.NumericUpdown1_1)
        '
        'ComboBox1_2
        '
        Me.ComboBox1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1_2.Location = New System.Drawing.Point(308, 54)
        Me.ComboBox1_2.Size = New System.Drawing.Size(84, 26)
        Me.ComboBox1_2.Name = "ComboBox1_2"
        Me.ComboBox1_2.TabIndex = 11
        Me.GroupBox2.Controls.Add(Me.ComboBox1_2)
        '
        'NumericUpdown1_2
        '
        Me.NumericUpdown1_2.Location = New System.Drawing.Point(396, 54)
        Me.NumericUpdown1_2.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpdown1_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_2.Size = New System.Drawing.Size(40, 25)
        Me.NumericUpdown1_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpdown1_2.Name = "NumericUpdown1_2"
        Me.NumericUpdown1_2.TabIndex = 12
        Me.GroupBox2.Controls.Add(Me.NumericUpdown1_2)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Location = New System.Drawing.Point(12, 230)
        Me.GroupBox3.Size = New System.Drawing.Size(456, 120)
        Me.GroupBox3.Text = "フォルダ"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 28)
        Me.Label4.Text = "文書フォルダ"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 14
        Me.GroupBox3.Controls.Add(Me.Label4)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(110, 24)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(270, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 15
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        '
        'docFolderBtn
        '
        Me.docFolderBtn.Location = New System.Drawing.Point(386, 23)
        Me.docFolderBtn.Size = New System.Drawing.Size(56, 26)
        Me.docFolderBtn.Text = "参照"
        Me.docFolderBtn.Name = "docFolderBtn"
        Me.docFolderBtn.TabIndex = 16
        Me.GroupBox3.Controls.Add(Me.docFolderBtn)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 60)
        Me.Label5.Text = "ルートフォルダ"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 17
        Me.GroupBox3.Controls.Add(Me.Label5)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(110, 56)
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(270, 25)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 18
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        '
        'rootFolderBtn
        '
        Me.rootFolderBtn.Location = New System.Drawing.Point(386, 55)
        Me.rootFolderBtn.Size = New System.Drawing.Size(56, 26)
        Me.rootFolderBtn.Text = "変更"
        Me.rootFolderBtn.Name = "rootFolderBtn"
        Me.rootFolderBtn.TabIndex = 19
        Me.GroupBox3.Controls.Add(Me.rootFolderBtn)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 92)
        Me.Label3.Text = "Label3"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 20
        Me.GroupBox3.Controls.Add(Me.Label3)
        '
        'OKBtn
        '
        Me.OKBtn.Location = New System.Drawing.Point(292, 360)
        Me.OKBtn.Size = New System.Drawing.Size(84, 28)
        Me.OKBtn.Text = "ＯＫ"
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.TabIndex = 21
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(384, 360)
        Me.CancelBtn.Size = New System.Drawing.Size(84, 28)
        Me.CancelBtn.Text = "ｷｬﾝｾﾙ"
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.TabIndex = 22
        '
        'frmConfiguration
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label
    Public WithEvents CheckBox2 As CheckBox
    Public WithEvents CheckBox3 As CheckBox
    Public WithEvents GroupBox2 As GroupBox
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents ComboBox1_0 As ComboBox
    Public WithEvents NumericUpdown1_0 As NumericUpDown
    Public WithEvents ComboBox1_1 As ComboBox
    Public WithEvents NumericUpdown1_1 As NumericUpDown
    Public WithEvents ComboBox1_2 As ComboBox
    Public WithEvents NumericUpdown1_2 As NumericUpDown
    Public WithEvents GroupBox3 As GroupBox
    Public WithEvents Label4 As Label
    Public WithEvents TextBox1 As TextBox
    Public WithEvents docFolderBtn As Button
    Public WithEvents Label5 As Label
    Public WithEvents TextBox2 As TextBox
    Public WithEvents rootFolderBtn As Button
    Public WithEvents Label3 As Label
    Public WithEvents OKBtn As Button
    Public WithEvents CancelBtn As Button
End Class
