Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Each test drives a real frmMain from OpenWindow. Output goes to a fresh temp folder per run, so
''' every run finds only its own files.
''' </summary>
Public Class BatchTests
    ''' <summary>Presses Start with the given save folder, answers its message, lists what it wrote.</summary>
    Private Shared Function RunBatch(ByVal window As frmMain, ByVal folder As String) As String()
        window.TabControl1.SelectedTab = window.tpOptions
        window.txtSavePath.Text = folder
        ' Start is expected to show exactly one message box, answered OK. Answering fails the test
        ' if that reply is never used, and Messages then holds the box's text.
        Answering(Sub() window.btnStart.PerformClick(), Reply(DialogResult.OK))
        ' With a blank save path there is no folder to list, so only the message that Start shows
        ' is checked.
        If folder = "" Then Return New String() {}
        ' The names are sorted so the comparison does not depend on the order GetFiles returns.
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    Private Shared Function SizeOf(ByVal file As String) As Size
        Using bmp As New Bitmap(file)
            Return bmp.Size
        End Using
    End Function

    ''' <summary>
    ''' The rectangle is half-open: Right and Bottom are excluded. For example, New Rectangle(0, 0,
    ''' 100, 30) tests x 0 to 99 and y 0 to 29.
    ''' </summary>
    Private Shared Function CountPixels(ByVal bmp As Bitmap, ByVal area As Rectangle, ByVal test As Func(Of Color, Boolean)) As Integer
        Dim n As Integer
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                If test(bmp.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub StartWritesEveryImageWatermarkedTrialStampedRenamedAndResized()
        Dim folder As String = NewFolder()
        Dim one As String = Picture(folder, "one.png", 400, 200, ImageFormat.Png)
        Dim two As String = Picture(folder, "two.png", 400, 200, ImageFormat.Png)
        Dim logo As New Bitmap(40, 40)
        Using g As Graphics = Graphics.FromImage(logo)
            g.Clear(Color.Red)
        End Using
        logo.Save(Path.Combine(folder, "logo.png"), ImageFormat.Png)
        ' Picture writes both sources in plain grey (128, 128, 128), so any strongly blue, red or
        ' near-white pixel found later must have been drawn by the batch.
        Dim window As frmMain = OpenWindow(one, two)
        window.txtText.Text = "WATERMARK"
        window.lblTextColor.BackColor = Color.Blue
        window.trkBarTextOpacity.Value = 100
        window.chkShadow.Checked = False
        window.txtLogoPath.Text = Path.Combine(folder, "logo.png")
        window.tbLogoOpacity.Value = 100
        window.btnLogoPosition.TextAlign = ContentAlignment.BottomRight
        window.chkRename.Checked = True
        ' "[O]_[##]" is expected to give the original base name and a two-digit counter from 1.
        ' That is one_01 and two_02, with .png from the PNG output format.
        window.txtRenameFormat.Text = "[O]_[##]"
        window.cmbOutputFormat.Text = "PNG"
        window.chkResize.Checked = True
        ' At 50 percent, the 400 by 200 sources must come out 200 by 100, as checked below.
        window.txtPercentageW.Text = "50"
        Dim output As String = NewFolder()

        Assert.Equal(New String() {"one_01.png", "two_02.png"}, RunBatch(window, output))
        ' Single also proves that no other message box appeared during the run.
        Assert.Equal("2 watermarked images were saved in " & output, Messages.Single())
        Using saved As New Bitmap(Path.Combine(output, "two_02.png"))
            Assert.Equal(New Size(200, 100), saved.Size)
            ' Blue text is looked for in the top-left 100 by 30 area.
            Assert.True(CountPixels(saved, New Rectangle(0, 0, 100, 30), Function(c) c.B > c.R + 60) > 0, "text")
            ' The red logo is set to bottom right, so it is looked for in the last 30 by 30 pixels
            ' of the 200 by 100 result.
            Assert.True(CountPixels(saved, New Rectangle(170, 70, 30, 30), Function(c) c.R > c.G + 60) > 0, "logo")
            ' The trial stamp is expected as near-white pixels in the lower-left 100 by 40 area,
            ' which grey source, blue text and red logo can't produce.
            Assert.True(CountPixels(saved, New Rectangle(0, 60, 100, 40), Function(c) c.R > 200 AndAlso c.G > 200 AndAlso c.B > 200) > 0, "trial stamp")
        End Using
        window.Close()
    End Sub

    <Fact>
    Public Sub AbsoluteSizesFitKeepOrForceTheAspectRatioAndLeaveSmallImages()
        Dim folder As String = NewFolder()
        Dim big As String = Picture(folder, "big.png", 400, 200, ImageFormat.Png)
        Dim window As frmMain = OpenWindow(big)
        window.chkResize.Checked = True
        window.rbResizeAbsolute.Checked = True
        window.chkNoResizeSmallImage.Checked = False

        ' Only a width is given and the aspect ratio is kept: 400 by 200 scaled by 100/400 gives
        ' 100 by 50.
        window.txtAbsoluteW.Text = "100"
        Dim output As String = NewFolder()
        RunBatch(window, output)
        Assert.Equal(New Size(100, 50), SizeOf(Path.Combine(output, "big.png")))

        ' In a 300 by 100 box, the height limits first: 100/200 = 0.5, giving 200 by 100 rather
        ' than 300 by 150.
        window.txtAbsoluteH.Text = "100"
        window.txtAbsoluteW.Text = "300"
        output = NewFolder()
        RunBatch(window, output)
        Assert.Equal(New Size(200, 100), SizeOf(Path.Combine(output, "big.png")))

        ' Without the aspect ratio, the box size is used exactly: 300 by 100.
        window.chkAspectRatio.Checked = False
        output = NewFolder()
        RunBatch(window, output)
        Assert.Equal(New Size(300, 100), SizeOf(Path.Combine(output, "big.png")))

        window.txtAbsoluteW.Text = "500"
        window.txtAbsoluteH.Text = "300"
        ' The 500 by 300 box is larger than the 400 by 200 source, so with this option on the
        ' image is left at its own size.
        window.chkNoResizeSmallImage.Checked = True
        output = NewFolder()
        RunBatch(window, output)
        Assert.Equal(New Size(400, 200), SizeOf(Path.Combine(output, "big.png")))
        window.Close()
    End Sub

    <Fact>
    Public Sub FormatsQualityMacrosAndAMissingFolder()
        Dim folder As String = NewFolder()
        Dim window As frmMain = OpenWindow(Picture(folder, "pic.bmp", 120, 80, ImageFormat.Bmp))

        ' A blank save path must stop the batch before anything is written, showing only the
        ' folder prompt.
        Assert.Empty(RunBatch(window, ""))
        Assert.Equal("Please choose the folder to save the watermarked images in.", Messages.Single())

        Dim output As String = NewFolder()
        ' Without renaming or a chosen output format, the source name and BMP encoding are kept,
        ' checked by the format Guid rather than the extension.
        Assert.Equal(New String() {"pic.bmp"}, RunBatch(window, output))
        Using saved As Image = Image.FromFile(Path.Combine(output, "pic.bmp"))
            Assert.Equal(ImageFormat.Bmp.Guid, saved.RawFormat.Guid)
        End Using

        window.chkRename.Checked = True
        window.txtRenameFormat.Text = "[D]-[DD]-[####]"
        window.cmbOutputFormat.Text = "JPG"
        window.nudJPGQuality.Value = 95
        output = NewFolder()
        ' [D] is expected as MMddyyyy, [DD] as ddMMyyyy and [####] as a four-digit counter, with
        ' .jpg from the JPG format.
        Dim name As String = Now.ToString("MMddyyyy") & "-" & Now.ToString("ddMMyyyy") & "-0001.jpg"
        Assert.Equal(New String() {name}, RunBatch(window, output))
        Dim fine As Long = New FileInfo(Path.Combine(output, name)).Length
        ' The same image at JPEG quality 5 must give a smaller file than at 95. A fresh folder
        ' lets the same name be reused.
        window.nudJPGQuality.Value = 5
        output = NewFolder()
        RunBatch(window, output)
        Assert.True(New FileInfo(Path.Combine(output, name)).Length < fine)
        window.Close()
    End Sub
End Class
