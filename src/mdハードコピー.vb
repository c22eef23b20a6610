' Copies the on-screen pixels of a form's client area into the shared HardCopyImage bitmap with
' the GDI BitBlt call. Any earlier capture is disposed and replaced. Callers read HardCopyImage
' after CaptureScreen returns.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Module mdハードコピー
    Public HardCopyImage As Bitmap

    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, _
            ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
            ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean


    Public Sub CaptureScreen(ByVal frm As System.Windows.Forms.Form)
        'フォームのGraphicsオブジェクトを取得
        Dim g As System.Drawing.Graphics = frm.CreateGraphics()
        'フォームと同じ大きさの画像を作成するためのBitmapを作成
        If HardCopyImage IsNot Nothing Then HardCopyImage.Dispose()
        ' The bitmap takes the form's outer size, but BitBlt copies only the client rectangle from
        ' the origin, so any extra border width and height stay unfilled.
        HardCopyImage = New System.Drawing.Bitmap(frm.Size.Width, frm.Size.Height, g)
        Dim bmpg As System.Drawing.Graphics = _
            System.Drawing.Graphics.FromImage(HardCopyImage)
        'GraphicsのHDCを取得
        Dim dcSrc As IntPtr = g.GetHdc()
        ' &HCC0020 is SRCCOPY.
        Dim dcDest As IntPtr = bmpg.GetHdc()
        '画面イメージをBitmapに描画する
        BitBlt(dcDest, 0, 0, frm.ClientRectangle.Width, _
            frm.ClientRectangle.Height, dcSrc, 0, 0, &HCC0020)
        'HDCを解放する
        g.ReleaseHdc(dcSrc)
        ' Both device contexts are released before their Graphics objects are disposed.
        bmpg.ReleaseHdc(dcDest)
        bmpg.Dispose()
        g.Dispose()

    End Sub

End Module
