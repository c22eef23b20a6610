<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.sansyoBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsEditor = New System.Windows.Forms.ToolStripButton()
        Me.tsExport = New System.Windows.Forms.ToolStripButton()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.Frame2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(20, 36)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(332, 25)
        Me.TextBox1.TabIndex = 18
        Me.TextBox1.Text = "TextBox1"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.TextBox1)
        Me.Frame2.Controls.Add(Me.sansyoBtn)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 20)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(413, 113)
        Me.Frame2.TabIndex = 39
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "エクスポート先ファイル"
        '
        'sansyoBtn
        '
        Me.sansyoBtn.BackColor = System.Drawing.SystemColors.Control
        Me.sansyoBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.sansyoBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.sansyoBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sansyoBtn.Location = New System.Drawing.Point(353, 36)
        Me.sansyoBtn.Name = "sansyoBtn"
        Me.sansyoBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sansyoBtn.Size = New System.Drawing.Size(40, 26)
        Me.sansyoBtn.TabIndex = 1
        Me.sansyoBtn.Text = "参照"
        Me.sansyoBtn.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(25, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(239, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "※タブ区切りデータとしてエクスポートします"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.tsExport, Me.tsEditor})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 226)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(300, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(437, 25)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsEditor
        '
        Me.tsEditor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsEditor.Image = CType(resources.GetObject("tsEditor.Image"), System.Drawing.Image)
        Me.tsEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsEditor.Name = "tsEditor"
        Me.tsEditor.Size = New System.Drawing.Size(23, 22)
        Me.tsEditor.ToolTipText = "エクスポートしたデータをエディタで開く"
        '
        'tsExport
        '
        Me.tsExport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExport.Image = CType(resources.GetObject("tsExport.Image"), System.Drawing.Image)
        Me.tsExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExport.Name = "tsExport"
        Me.tsExport.Size = New System.Drawing.Size(23, 22)
        Me.tsExport.ToolTipText = "外部ファイルに出力する"
        '
        'tsExit
        '
        Me.tsExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Margin = New System.Windows.Forms.Padding(0, 1, 50, 2)
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.ToolTipText = "ダイアログを閉じる"
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 251)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "エクスポート"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents TextBox1 As TextBox
    Public WithEvents Frame2 As GroupBox
    Public WithEvents sansyoBtn As Button
    Public WithEvents Label3 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsEditor As ToolStripButton
    Friend WithEvents tsExport As ToolStripButton
    Friend WithEvents tsExit As ToolStripButton
End Class
