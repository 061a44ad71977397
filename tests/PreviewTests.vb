Imports System.Drawing.Imaging

Public Class PreviewTests
    <Fact>
    Public Sub PreviewShowsActualSizeOrFitsTheWindowAndGoesFullScreenWithTheWatermark()
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "big.png", 2000, 1500, ImageFormat.Png))
        window.MenuItem45.PerformClick()
        Assert.Equal(New Size(2000, 1500), window.picPreview.Size)
        Assert.True(window.hsbar.Enabled AndAlso window.vsbar.Enabled)

        window.MenuItem44.PerformClick()
        Assert.True(window.picPreview.Width <= window.pnlPreview.Width AndAlso window.picPreview.Height <= window.pnlPreview.Height)
        Assert.False(window.hsbar.Enabled)

        window.txtText.Text = "PREVIEW"
        Dim shown As Bitmap = Nothing
        Answering(Sub() window.MenuItem38.PerformClick(),
                  Function(f)
                      If Not TypeOf f Is frmFullscreen Then Return False
                      shown = CType(CType(f, frmFullscreen).PictureBox1.Image, Bitmap)
                      f.Close()
                      Return True
                  End Function)
        Assert.Same(window.picPreview.Image, shown)
        Dim marked As Boolean
        For x As Integer = 0 To 200
            For y As Integer = 0 To 40
                If shown.GetPixel(x, y).ToArgb <> Color.Gray.ToArgb Then marked = True
            Next
        Next
        Assert.True(marked)
        window.Close()
    End Sub
End Class
