Imports System.Drawing.Imaging
Imports System.Threading.Tasks

Public Class PreviewTests
    <Fact>
    Public Sub PreviewShowsActualSizeOrFitsTheWindowAndGoesFullScreenWithTheWatermark()
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "big.png", 2000, 1500, ImageFormat.Png))
        ' Actual size makes the picture box as big as the 2000 by 1500 image, with both scroll
        ' bars enabled.
        window.MenuItem45.PerformClick()
        Assert.Equal(New Size(2000, 1500), window.picPreview.Size)
        Assert.True(window.hsbar.Enabled AndAlso window.vsbar.Enabled)

        ' Fit must bring the box within the panel, and then the horizontal bar is not needed.
        window.MenuItem44.PerformClick()
        Assert.True(window.picPreview.Width <= window.pnlPreview.Width AndAlso window.picPreview.Height <= window.pnlPreview.Height)
        Assert.False(window.hsbar.Enabled)

        window.txtText.Text = "PREVIEW"
        Dim shown As Bitmap = Nothing
        ' The full-screen form's image is taken and the form closed. It must be the very object
        ' the preview shows.
        Answering(Sub() window.MenuItem38.PerformClick(),
                  Function(f)
                      If Not TypeOf f Is frmFullscreen Then Return False
                      shown = CType(CType(f, frmFullscreen).PictureBox1.Image, Bitmap)
                      f.Close()
                      Return True
                  End Function)
        Assert.Same(window.picPreview.Image, shown)
        Dim marked As Boolean
        ' The loops are inclusive, so a 201 by 41 area at the top left is scanned for any pixel
        ' that is not the grey of the source.
        For x As Integer = 0 To 200
            For y As Integer = 0 To 40
                If shown.GetPixel(x, y).ToArgb <> Color.Gray.ToArgb Then marked = True
            Next
        Next
        Assert.True(marked)

        ' Horizontal tiling of a text that measures nothing, with no spacing, still ends.
        WatermarkText = "" : TextHTiling = True : TextVTiling = False : TextHSpacing = 0
        ' The watermark settings are shared module state. AddText runs on a task so that a loop
        ' that never ends fails after 30 seconds instead of hanging the run.
        Dim tiling As Task = Task.Run(Sub() AddText(shown).Dispose())
        Assert.True(tiling.Wait(TimeSpan.FromSeconds(30)), "tiling never ends")
        window.Close()
    End Sub

    <Fact>
    Public Sub FitWindowScalesAnImageTheShrunkWindowNoLongerFitsAndReleasesTheImageShownBefore()
        Dim folder As String = NewFolder()
        Dim window As frmMain = OpenWindow(Picture(folder, "a.png", 300, 300, ImageFormat.Png), Picture(folder, "b.png", 300, 300, ImageFormat.Png))
        ' This is the image shown after OpenWindow. Normal size mode means it fits the panel
        ' uncropped.
        Dim before As Image = window.picPreview.Image
        Assert.Equal(PictureBoxSizeMode.Normal, window.picPreview.SizeMode)
        ' Narrowing the window by 150 leaves a panel under 300 pixels wide, so the preview must
        ' shrink and switch to StretchImage.
        window.Width -= 150
        Assert.True(window.picPreview.Width < 300)
        Assert.Equal(PictureBoxSizeMode.StretchImage, window.picPreview.SizeMode)

        window.lvImages.SelectedItems.Clear()
        ' Selecting the first item loads another Image object. The earlier one must be disposed,
        ' which is why reading its Width throws ArgumentException.
        window.lvImages.Items(0).Selected = True
        Assert.NotSame(before, window.picPreview.Image)
        Assert.Throws(Of ArgumentException)(Function() before.Width)
        window.Close()
    End Sub
End Class
