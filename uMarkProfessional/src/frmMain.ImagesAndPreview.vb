' Drives the main window's image list and live watermark preview. Adding, removing or selecting
' files ends in CheckImageCount, which shows or hides the later tabs and selects the last list
' item. That selection change loads the file into the shared PreviewImage and redraws it through
' LoadPreview. LoadPreview copies the text and logo settings from the controls into form-level
' fields, then draws text, logo or both onto the preview. It runs only while CanLoad is set and an
' image is loaded, and most setting controls just call it after a change, so frmMain_Load keeps
' CanLoad off while it fills in defaults.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        End
    End Sub

    Private Sub btnAddImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddImages.Click, MenuItem2.Click, MenuItem40.Click
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Dim c As Integer
            ' Guard for a dialog that returns without any chosen file.
            If OpenFileDialog1.FileNames.Length = 0 Then Exit Sub
            For c = 0 To OpenFileDialog1.FileNames.Length - 1
                ' Paths that ItemExists reports as already listed are skipped, so adding the same
                ' file twice leaves a single entry.
                If ItemExists(OpenFileDialog1.FileNames(c)) = False Then
                    lvImages.Items.Add(OpenFileDialog1.FileNames(c), 0)
                End If
            Next
            ' A width of -1 makes the column fit its longest path.
            ImagePath.Width = -1
            ' Shows the later tabs if this is the first batch and selects the last item, which
            ' triggers the preview load.
            Me.CheckImageCount()
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click, MenuItem28.Click, MenuItem41.Click
        For Each i As ListViewItem In lvImages.Items
            If i.Selected Then
                i.Remove()
            End If
        Next
        ' Hides the tabs when the list is now empty, otherwise reselects the last remaining item
        ' so a preview is still shown.
        CheckImageCount()
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click, MenuItem29.Click, MenuItem42.Click
        lvImages.Items.Clear()
        picPreview.Image = Nothing
        CheckImageCount()
    End Sub

    ''' <summary>
    ''' Loads the single selected file into PreviewImage and sizes picPreview inside pnlPreview
    ''' according to PreviewMode, 0 for actual size with scroll bars and 1 for fit-to-panel; nothing
    ''' happens with no selection or several selected items.
    ''' </summary>
    Private Sub LoadPreviewImage()
        Try
            If lvImages.SelectedItems.Count = 1 Then
                ' The picture is reset to the panel's corner because the scroll bars below start
                ' again at zero.
                picPreview.Top = 0
                picPreview.Left = 0
                If Me.PreviewMode = 0 Then
                    ' Scroll bars are first made inert, so a load failure never leaves them set
                    ' for the previous image.
                    vsbar.Maximum = 0 : vsbar.LargeChange = 1 : vsbar.SmallChange = 1 : vsbar.Enabled = False
                    hsbar.Maximum = 0 : hsbar.LargeChange = 1 : hsbar.SmallChange = 1 : hsbar.Enabled = False
                    ' The image shown before is released once the new one has loaded.
                    Dim Loaded As Image = Image.FromFile(lvImages.SelectedItems(0).Text)
                    If Not PreviewImage Is Nothing Then PreviewImage.Dispose()
                    PreviewImage = Loaded
                    picPreview.Image = PreviewImage
                    picPreview.Width = PreviewImage.Width
                    picPreview.Height = PreviewImage.Height
                    picPreview.SizeMode = PictureBoxSizeMode.Normal
                    sbPnlImageName.Text = System.IO.Path.GetFileName(lvImages.SelectedItems(0).Text)
                    sbPnlImageDimensions.Text = picPreview.Image.Width.ToString & " x " & picPreview.Image.Height.ToString
                    ' Example: an image 1000 high in a panel 400 high gives Maximum 600,
                    ' LargeChange 60 and SmallChange 30. Maximum then becomes 660, and since a
                    ' scroll bar's top value is Maximum minus LargeChange plus one, the user can
                    ' scroll about the full 600-pixel overflow.
                    If picPreview.Image.Height > pnlPreview.Height Then
                        vsbar.Enabled = True
                        vsbar.Maximum = picPreview.Image.Height - pnlPreview.Height
                        vsbar.LargeChange = vsbar.Maximum / 10
                        vsbar.SmallChange = vsbar.Maximum / 20
                        vsbar.Maximum += vsbar.LargeChange
                    Else
                        vsbar.Maximum = 0 : vsbar.LargeChange = 1 : vsbar.SmallChange = 1 : vsbar.Enabled = False
                    End If
                    If picPreview.Image.Width > pnlPreview.Width Then
                        hsbar.Enabled = True
                        hsbar.Maximum = picPreview.Image.Width - pnlPreview.Width
                        hsbar.LargeChange = hsbar.Maximum / 10
                        hsbar.SmallChange = hsbar.Maximum / 20
                        hsbar.Maximum += hsbar.LargeChange
                    Else
                        hsbar.Maximum = 0 : hsbar.LargeChange = 1 : hsbar.SmallChange = 1 : hsbar.Enabled = False
                    End If
                ElseIf PreviewMode = 1 Then
                    vsbar.Maximum = 0 : vsbar.LargeChange = 1 : vsbar.SmallChange = 1 : vsbar.Enabled = False
                    hsbar.Maximum = 0 : hsbar.LargeChange = 1 : hsbar.SmallChange = 1 : hsbar.Enabled = False
                    Dim Loaded As Image = Image.FromFile(lvImages.SelectedItems(0).Text)
                    If Not PreviewImage Is Nothing Then PreviewImage.Dispose()
                    PreviewImage = Loaded
                    picPreview.SizeMode = PictureBoxSizeMode.StretchImage
                    picPreview.Image = PreviewImage
                    If PreviewImage.Width > pnlPreview.Width Or PreviewImage.Height > pnlPreview.Height Then
                        ' Example: a 1600 x 900 image in an 800 x 600 panel has ratio 1.78 against
                        ' 1.33, so it is width-bound and becomes 800 x 450.
                        If PreviewImage.Width / PreviewImage.Height > pnlPreview.Width / pnlPreview.Height Then
                            picPreview.Width = pnlPreview.Width
                            picPreview.Height = (picPreview.Width * PreviewImage.Height) / PreviewImage.Width
                        Else
                            picPreview.Height = pnlPreview.Height
                            picPreview.Width = (pnlPreview.Height * PreviewImage.Width) / PreviewImage.Height
                        End If
                    Else
                        picPreview.Width = PreviewImage.Width
                        picPreview.Height = PreviewImage.Height
                        picPreview.SizeMode = PictureBoxSizeMode.Normal
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Can't load the specified image! Please make sute the image exists.", MsgBoxStyle.Critical)
            lvImages.Items.Remove(lvImages.SelectedItems(0))
        End Try
    End Sub

    Private Sub lvImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvImages.SelectedIndexChanged
        ' The order matters: LoadPreview draws onto PreviewImage, so the newly selected file must
        ' be loaded first.
        LoadPreviewImage()
        LoadPreview()
    End Sub

    Private Sub vsbar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbar.Scroll
        ' The picture is moved by the negative scroll value, so the panel shows the part of the
        ' image that was scrolled to.
        picPreview.Top = -vsbar.Value
    End Sub

    Private Sub hsbar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbar.Scroll
        picPreview.Left = -hsbar.Value
    End Sub

    Private Sub trkBarTextOpacity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkBarTextOpacity.Scroll
        lblTextOpacity.Text = trkBarTextOpacity.Value & " %"
        LoadPreview()
    End Sub

    ''' <summary>
    ''' Fills in default settings, loads the files in FilesToLoad and measures layout offsets.
    ''' CanLoad stays False until the defaults are set, because many of the controls changed here
    ''' call LoadPreview from their change handlers.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChecknExit()
        Me.Text = "uMark Professional " & MarketVersion & " Trial Day " & DateDiff(DateInterval.Day, InstallationDate, Now) & " of 15"
        Me.CanLoad = False
        ' Fit-to-panel preview mode is the starting mode.
        Me.PreviewMode = 1
        Me.MenuItem44.Checked = True : Me.MenuItem49.Checked = True
        Me.chkShadow.Checked = True
        TextFont = New Font("Verdana", 10, FontStyle.Bold)
        btnFont.Text = TextFont.FontFamily.Name & " - " & Math.Round(TextFont.Size).ToString
        If TextFont.Bold = True Then btnFont.Text = btnFont.Text & " - B"
        If TextFont.Italic = True Then btnFont.Text = btnFont.Text & " - I"
        If TextFont.Underline = True Then btnFont.Text = btnFont.Text & " - U"
        If TextFont.Strikeout = True Then btnFont.Text = btnFont.Text & " - S"
        FontDialog1.Font = TextFont
        Me.txtTextX.Text = 0
        Me.txtTextY.Text = 0
        Me.txtHSpacing.Text = 10
        Me.txtVSpacing.Text = 10
        Me.nudRotateDegree.Value = 0
        Me.txtLogoX.Text = 0
        Me.txtLogoY.Text = 0
        Me.txtLogoHSpacing.Text = 10
        Me.txtLogoVSpacing.Text = 10
        Me.nudLogoRotateDegree.Value = 0
        ' Draws the initial direction marker for zero degrees: a blue line running right from the
        ' centre of a 20 x 20 bitmap. Both rotate boxes share the one bitmap.
        Dim i As New Bitmap(20, 20)
        Dim g As Graphics = Graphics.FromImage(i)
        g.TranslateTransform(10, 10)
        g.RotateTransform(0)
        g.DrawLine(New Pen(Color.Blue), 0, 0, 10, 0)
        picRotate.Image = i : picLogoRotate.Image = i
        btnPosition.TextAlign = System.Drawing.ContentAlignment.TopLeft
        btnLogoPosition.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbPreset.Checked = True : Me.rbPresetLogo.Checked = True
        Me.Label13.Enabled = chkTransColor.Checked
        Me.lblTransColor.Enabled = chkTransColor.Checked
        btnPickTransColor.Enabled = chkTransColor.Checked
        TilingCheck()
        LogoTilingCheck()
        cmbOutputFormat.SelectedIndex = 0
        chkRename.Checked = False
        RenameCheck()
        chkResize.Checked = False
        rbResizePercentage.Checked = True : chkAspectRatio.Checked = True : chkNoResizeSmallImage.Checked = True
        ResizeCheck()
        txtPercentageH.Text = 100 : txtPercentageW.Text = 100
        Me.CanLoad = True
        If Not FilesToLoad Is Nothing AndAlso FilesToLoad.Length > 0 Then
            Dim f As Integer
            For f = 0 To FilesToLoad.Length - 1
                ' Each item is given the first image of the list's image list, as in
                ' btnAddImages_Click.
                lvImages.Items.Add(FilesToLoad(f))
                lvImages.Items(lvImages.Items.Count - 1).ImageIndex = 0
            Next
            ' Selecting the first item here is followed by CheckImageCount, which moves the
            ' selection to the last item.
            lvImages.Items(0).Selected = True
        End If
        If GetRegValue(Microsoft.Win32.Registry.CurrentUser, "Software\Landaren\uMark Pro", "Add") = "1" Then
            MenuItem43.Checked = True
        Else
            MenuItem43.Checked = False
        End If
        CheckImageCount()
        ' The form is shown and its messages pumped before measuring, so the differences below use
        ' the laid-out sizes of the controls.
        Me.Show() : Application.DoEvents()
        ' Stores how far each control sits from the edge of its container, measured from the
        ' layout as first shown.
        TabHDiff = Me.Height - TabControl1.Height : Tab2WDiff = Me.Width - TabControl2.Width
        PnlWDiff = TabControl2.Width - pnlPreview.Width : PnlHDiff = TabControl2.Height - pnlPreview.Height
        VSBarLDiff = TabControl2.Width - vsbar.Left : HSBarTDiff = TabControl2.Height - hsbar.Top
        LVHDiff = TabControl1.Height - lvImages.Height : BtnTDiff = TabControl1.Height - btnAddImages.Top
        If GetRegValue(Microsoft.Win32.Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips") = "1" Then
            Dim t As New frmTips
            t.ShowDialog(Me)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            lblTextColor.BackColor = ColorDialog1.Color
            LoadPreview()
        End If
    End Sub

    Private Sub btnShadowColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShadowColor.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            lblShadowColor.BackColor = ColorDialog1.Color
            LoadPreview()
        End If
    End Sub

    Private Sub chkShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShadow.CheckedChanged
        btnShadowColor.Enabled = chkShadow.Checked
        LoadPreview()
    End Sub

    Private Sub btnNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext1.Click
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Copies the current text and logo settings into form-level fields and redraws picPreview from
    ''' the untouched PreviewImage, so each setting change starts from the clean image. Text is used
    ''' only if it is not blank, and the logo only if its path names an existing file.
    ''' </summary>
    Private Sub LoadPreview()
        If CanLoad = True And Not PreviewImage Is Nothing Then
            bText = False : bLogo = False
            If txtText.Text.Trim <> "" Then
                WatermarkText = txtText.Text
                TextOpacity = trkBarTextOpacity.Value
                TextColor = lblTextColor.BackColor
                ShadowColor = lblShadowColor.BackColor
                ShowShadow = chkShadow.Checked
                RotateDegree = nudRotateDegree.Value
                ' Coordinates and spacings are assigned straight from the text boxes; the X and Y
                ' Validating handlers reset non-numeric entries to 0.
                TextX = txtTextX.Text
                TextY = txtTextY.Text
                If rbPreset.Checked Then
                    ' The button's TextAlign value stands for the chosen preset position; 0 is
                    ' used when a custom position is chosen instead.
                    TextPresetPlacing = btnPosition.TextAlign
                Else
                    TextPresetPlacing = 0
                End If
                TextHTiling = chkHTiling.Checked
                TextVTiling = chkVTiling.Checked
                TextHSpacing = txtHSpacing.Text
                TextVSpacing = txtVSpacing.Text
                bText = True
            End If
            If txtLogoPath.Text.Trim <> "" AndAlso IO.File.Exists(txtLogoPath.Text) Then
                If rbPresetLogo.Checked Then
                    LogoPresetPlacing = btnLogoPosition.TextAlign
                Else
                    LogoPresetPlacing = 0
                End If
                LogoOpacity = tbLogoOpacity.Value
                IsTransparent = chkTransColor.Checked
                TransparentColor = lblTransColor.BackColor
                LogoRotateDegree = nudLogoRotateDegree.Value
                LogoX = txtLogoX.Text
                LogoY = txtLogoY.Text
                LogoHTiling = chkLogoHTiling.Checked
                LogoVTiling = chkLogoVTiling.Checked
                LogoHSpacing = txtLogoHSpacing.Text
                LogoVSpacing = txtLogoVSpacing.Text
                bLogo = True
            End If
            If bText = True And bLogo = False Then
                ' Only text is drawn.
                picPreview.Image = AddText(PreviewImage)
            ElseIf bText = False And bLogo = True Then
                ' The logo is read from disk again on every preview refresh, and released once
                ' drawn.
                Using Logo As Image = Image.FromFile(txtLogoPath.Text)
                    picPreview.Image = AddLogo(PreviewImage, Logo)
                End Using
            ElseIf bText = True And bLogo = True Then
                Using Logo As Image = Image.FromFile(txtLogoPath.Text)
                    picPreview.Image = AddLogo(AddText(PreviewImage), Logo)
                End Using
            Else
                ' With neither text nor logo, the plain loaded image is shown.
                picPreview.Image = PreviewImage
            End If
        End If
    End Sub

    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        FontDialog1.Font = TextFont
        ' The dialog result is not checked; on Cancel the dialog keeps the font set just above, so
        ' TextFont stays as it was.
        FontDialog1.ShowDialog()
        TextFont = FontDialog1.Font
        ' Builds a label such as "Verdana - 10 - B", with the size rounded to a whole number and
        ' one letter added for each style that is set.
        btnFont.Text = TextFont.FontFamily.Name & " - " & Math.Round(TextFont.Size).ToString
        If TextFont.Bold = True Then btnFont.Text = btnFont.Text & " - B"
        If TextFont.Italic = True Then btnFont.Text = btnFont.Text & " - I"
        If TextFont.Underline = True Then btnFont.Text = btnFont.Text & " - U"
        If TextFont.Strikeout = True Then btnFont.Text = btnFont.Text & " - S"
        LoadPreview()
    End Sub

    ''' <summary>
    ''' Keeps the tabs and preview in step with the list. With no items, only the first tab remains
    ''' and the preview is hidden. Otherwise the other three pages are re-added only when only the
    ''' first tab is left, so they are never added twice, and the last item is selected.
    ''' </summary>
    Sub CheckImageCount()
        If lvImages.Items.Count = 0 Then
            TabControl1.TabPages.Remove(tpText)
            TabControl1.TabPages.Remove(tpLogo)
            TabControl1.TabPages.Remove(tpOptions)
            btnNext1.Enabled = False
            picPreview.Image = Nothing
            picPreview.Visible = False
        Else
            If TabControl1.TabCount = 1 Then
                TabControl1.TabPages.Add(tpText)
                TabControl1.TabPages.Add(tpLogo)
                TabControl1.TabPages.Add(tpOptions)
                btnNext1.Enabled = True
            End If
            ' Selection is cleared first so the last item is the only one selected, which
            ' LoadPreviewImage needs in order to load a file.
            lvImages.SelectedItems.Clear()
            lvImages.Items(lvImages.Items.Count - 1).Selected = True
            picPreview.Visible = True
        End If
    End Sub

    Private Sub nudRotateDegree_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRotateDegree.ValueChanged
        ' Redraws the direction marker: a 10-pixel blue line from the centre of a 20 x 20 bitmap,
        ' rotated clockwise by the chosen number of degrees.
        Dim i As New Bitmap(20, 20)
        Dim g As Graphics = Graphics.FromImage(i)
        g.TranslateTransform(10, 10)
        g.RotateTransform(nudRotateDegree.Value)
        g.DrawLine(Pens.Blue, 0, 0, 10, 0)
        g.Dispose()
        picRotate.Image = i
        LoadPreview()
    End Sub

    ''' <summary>
    ''' Returns a 20 x 20 bitmap with a 20-pixel red line drawn from point (4, 4), rotated by
    ''' Degree; because the origin is off-centre, part of the line can fall outside the bitmap.
    ''' </summary>
    Function DrawLine(ByVal Degree) As Image
        Dim i As New Bitmap(20, 20)
        Dim g As Graphics = Graphics.FromImage(i)
        g.TranslateTransform(4, 4)
        g.RotateTransform(Degree)
        g.DrawLine(New Pen(Color.Red), 0, 0, 20, 0)
        Return i
    End Function

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Each menu preset just sets the numeric box, whose ValueChanged handler redraws the
        ' marker and the preview.
        nudRotateDegree.Value = 45
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        nudRotateDegree.Value = 0
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        nudRotateDegree.Value = 180
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        nudRotateDegree.Value = 270
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        nudRotateDegree.Value = 90
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        nudRotateDegree.Value = 315
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        nudRotateDegree.Value = 225
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        nudRotateDegree.Value = 135
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens the menu of preset angles at the button's top-left corner.
        conmnuDegrees.Show(Button2, New Point(0, 0))
    End Sub

    Private Sub txtTextX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTextX.Validating
        ' Any entry that is not numeric is replaced by 0 before the preview uses it.
        If Not IsNumeric(txtTextX.Text) Then txtTextX.Text = 0
        LoadPreview()
    End Sub

    Private Sub txtTextY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTextY.Validating
        If Not IsNumeric(txtTextY.Text) Then txtTextY.Text = 0
        LoadPreview()
    End Sub

    Private Sub txtText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        LoadPreview()
    End Sub

    Private Sub btnFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullScreen.Click
        ' The full-screen window is given the same image object that the preview shows, including
        ' any watermark drawn on it.
        frmFullscreen.Instance.PictureBox1.Image = picPreview.Image
        frmFullscreen.Instance.ShowDialog(Me)
    End Sub

    Private Sub chkHTiling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHTiling.CheckedChanged
        ' The tiling fields are set here as well as in LoadPreview, so they are current even when
        ' no preview is drawn.
        TextHTiling = chkHTiling.Checked
        TextHSpacing = txtHSpacing.Text
        TilingCheck()
        LoadPreview()
    End Sub
End Class
