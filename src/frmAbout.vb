Imports TALNOREL_ClassLibrary


''' <summary>
''' With 3, BaseColor at the top fades through BaseLightColor midway to the control colour at the
''' bottom.
''' </summary>
Public Class frmAbout

    ' 表示位置（スクリーン座標、呼び出し元のメニューが設定する）
    Public LocationXLink As Integer
    Public LocationYLink As Integer

    '-------------------------------------------------------------------
    'ロード時
    '
    '-------------------------------------------------------------------
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load reads these fields once, so the caller sets them before showing the form; left at 0
        ' they put it at the screen's top-left.
        Me.Location = New Point(LocationXLink, LocationYLink)

        Label1.Text = My.Application.Info.ProductName
        Label2.Text = "Version " & My.Application.Info.Version.ToString

    End Sub


    'フォーム上の描画時
    Private Sub frmAbout_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        '---グラデーション処理
        Dim Gradation As Gradation = New Gradation
        Gradation.ControlGradation(Me, e.Graphics, BaseColor, BaseLightColor, SystemColors.Control, 3)
        Gradation = Nothing
    End Sub


    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        Me.Close()
    End Sub

End Class
