Imports System.Drawing.Imaging

Public Class ImageListTests
    ''' <summary>
    ''' Item texts are the full image paths, so they compare directly with the paths from Picture.
    ''' </summary>
    Private Shared Function Listed(ByVal window As frmMain) As String()
        Return window.lvImages.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub FileAndContextMenusRemoveTheSelectedImageAndAllImages()
        Dim folder As String = NewFolder()
        Dim a As String = Picture(folder, "a.png", 20, 20, ImageFormat.Png)
        Dim b As String = Picture(folder, "b.png", 20, 20, ImageFormat.Png)
        Dim c As String = Picture(folder, "c.png", 20, 20, ImageFormat.Png)
        Dim window As frmMain = OpenWindow(a, b, c)

        ' The test expects c, the last one listed, to be the image removed.
        window.MenuItem28.PerformClick()
        Assert.Equal(New String() {a, b}, Listed(window))
        window.MenuItem41.PerformClick()
        Assert.Equal(New String() {a}, Listed(window))
        ' Once the list is empty, only one tab is expected to remain.
        window.MenuItem29.PerformClick()
        Assert.Empty(Listed(window))
        Assert.Equal(1, window.TabControl1.TabCount)

        ' The list is refilled to check the second remove-all command as well.
        window.AddImages(New String() {a, b})
        window.MenuItem42.PerformClick()
        Assert.Empty(Listed(window))
        window.Close()
    End Sub

    <Fact>
    Public Sub AbsoluteSizesAcceptBlankButNotLettersAndTheAspectRatioKeepsPercentagesEqual()
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "a.png", 20, 20, ImageFormat.Png))
        ' Text with a letter is cleared rather than kept. A minus sign is treated the same, while
        ' a blank box stays allowed.
        window.txtAbsoluteW.Text = "12x"
        Assert.Equal("", window.txtAbsoluteW.Text)
        window.txtAbsoluteH.Text = "-5"
        Assert.Equal("", window.txtAbsoluteH.Text)
        window.txtAbsoluteH.Text = "300"
        Assert.Equal("300", window.txtAbsoluteH.Text)

        ' With the aspect ratio off, btnInfo is disabled and the height percentage stays at 100
        ' when the width changes.
        window.chkAspectRatio.Checked = False
        Assert.False(window.btnInfo.Enabled)
        window.txtPercentageW.Text = "50"
        Assert.Equal("100", window.txtPercentageH.Text)
        ' Turning the aspect ratio back on copies the width percentage, 50, into the height and
        ' enables btnInfo again.
        window.chkAspectRatio.Checked = True
        Assert.Equal("50", window.txtPercentageH.Text)
        Assert.True(window.btnInfo.Enabled)
        window.Close()
    End Sub
End Class
