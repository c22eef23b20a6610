Imports TALNOREL_ClassLibrary.TALNOREL_Function
Imports System.Data.OleDb


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents let this class's Handles clauses attach to whatever object the
    ''' field holds, so assigning a new control to one of these fields moves its handlers to that
    ''' object.
    ''' </summary>
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents SaveBtn As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csIDAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csIDDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csIDHenko As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PWDCopyBtn As System.Windows.Forms.Button
    Friend WithEvents IDCopyBtn As System.Windows.Forms.Button
    Friend WithEvents PasteBtn As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelpOya As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPrintOpe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnPageSet As System.Windows.Forms.ToolStripMenuItem

    'ツールバーのボタンの有効・無効の設定
    Private loadSw As Boolean = False

    'tbNewid,tbNewfolder,tbHenko,tbDelete,tbMemohenko,tbXmlread,tbXmlwrite
    ' -1:初期状態
    '  0:2重起動チェック処理後
    '  1:メイン印刷、アップデート処理後
    '  2:確認ダイアログ処理後
    '  3:XML入力後
    '  4:Website実行,D&D処理後
    Private SyoriSw As Integer
    Private CurNode As TreeNode  '選択中の末端や枝のノード
    Private KeySave As String  ' メニュー、ボタンがクリックした時のキーを保存
    Private EventOkFlag As Boolean = True
    Private UpdateFlag As Boolean      '更新したかのフラグ
    Private AddHenkoSw As Boolean
    Private SelNode As TreeNode 'foldercut用
    ''' <summary>
    ''' The (2) is an upper bound, not a count, so dialDirection and dialValue each hold three
    ''' elements, indexed 0 through 2.
    ''' </summary>
    Private dialDirection(2) As String
    Private dialValue(2) As Integer
    ''' <summary>
    ''' Declared with no size, colWidthData stays Nothing until some code assigns an array, so
    ''' indexing it before then throws.
    ''' </summary>
    Private colWidthData() As String
    Private animeCtr As Integer

    'セルの選択位置用
    Private csRowIdx As Int32
    Private csColIdx As Int32

    'ノードの移動用
    Private motoNode As TreeNode

    '印刷処理用
    Private printString As String
    Private printFont As Font
    Private printPosition As Integer

    ''' <summary>
    ''' At class level Dim makes these private fields, and each margin starts at 0 until it is set.
    ''' </summary>
    Dim marginTop As Integer
    Dim marginBottom As Integer
    Dim marginLeft As Integer
    Dim marginRight As Integer

    'アイコン番号
    Dim FolderIcon_Close As Integer = 0
    ''' <summary>
    ''' These icon numbers are Dim fields rather than Const, so any code in the class can reassign
    ''' them; as initialized they hold the distinct values 0 to 3.
    ''' </summary>
    Dim FolderIcon_Open As Integer = 1
    Dim MemoIcon_Normal As Integer = 2
    Dim MemoIcon_Open As Integer = 3

    ''' <summary>
    ''' As with dialDirection, (2) gives three slots, 0 through 2, and every slot starts as Nothing.
    ''' </summary>
    Dim LinkLabel3(2) As LinkLabel 'LinkLabel3用配列'
    Dim linkBtn3(2) As Button     'linkBtn3用配列'

    ''' <summary>
    ''' Field initializers such as loadSw, EventOkFlag and the icon numbers run before this body, so
    ''' they already hold their values when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing components throws.
        Try
            ' When disposing is False, components are not touched; the Nothing check covers a form
            ' that never created its container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
