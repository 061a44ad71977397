' Keeps the main window's option tabs consistent and runs the batch watermarking job. Tiling,
' placement, rename and resize controls each call a shared check routine (TilingCheck,
' LogoTilingCheck, RenameCheck, ResizeCheck) that enables only the controls that apply. Text and
' logo handlers copy values into form-level fields such as TextMoveUp, LogoHSpacing or
' TransparentColor and then call LoadPreview. Numeric boxes correct bad input in their TextChanged
' handlers by writing a default back, which raises TextChanged again with the corrected text.
' btnStart_Click walks the image list, applies text, logo, resize and the final stamp to each
' file, names it through OutputName and saves it in the chosen format.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets which text-placement controls are enabled from the tiling and placement choices. Any
    ''' tiling sets TextPresetPlacing to 0 and disables preset placing and the nudge controls.
    ''' Horizontal tiling alone leaves only the Y box usable, vertical tiling alone leaves only X,
    ''' and both together also disable custom placing. With no tiling, the checked radio button
    ''' decides between the typed X/Y boxes and the preset position button.
    ''' </summary>
    Private Sub TilingCheck()
        If chkHTiling.Checked Or chkVTiling.Checked Then
            TextPresetPlacing = 0
            ' With horizontal tiling alone, X is switched off and Y stays editable; custom placing
            ' can still be chosen but preset placing cannot.
            If chkHTiling.Checked = True And chkVTiling.Checked = False Then
                txtTextX.Enabled = False
                txtTextY.Enabled = True
                rbCustom.Enabled = True
                rbPreset.Enabled = False
                btnPosition.Enabled = False
                Label6.Enabled = False 'X
                Label7.Enabled = True 'Y
            ElseIf chkHTiling.Checked = False And chkVTiling.Checked = True Then
                txtTextX.Enabled = True
                txtTextY.Enabled = False
                rbCustom.Enabled = True
                rbPreset.Enabled = False
                btnPosition.Enabled = False
                Label6.Enabled = True 'X
                Label7.Enabled = False 'Y
            ElseIf chkHTiling.Checked = True And chkVTiling.Checked = True Then
                txtTextX.Enabled = False
                txtTextY.Enabled = False
                rbCustom.Enabled = False
                rbPreset.Enabled = False
                btnPosition.Enabled = False
                Label6.Enabled = False 'X
                Label7.Enabled = False 'Y
            End If
            btnUp.Enabled = False
            btnDown.Enabled = False
            btnLeft.Enabled = False
            btnRight.Enabled = False
            txtMove.Enabled = False
            Label8.Enabled = False
        Else
            rbCustom.Enabled = True
            rbPreset.Enabled = True
            ' With no tiling, both radio buttons are usable again and the checked one decides the
            ' rest; the nudge controls are only usable in preset mode.
            If rbCustom.Checked Then
                txtTextX.Enabled = True
                txtTextY.Enabled = True
                Label6.Enabled = True
                Label7.Enabled = True
                btnPosition.Enabled = False
                TextPresetPlacing = 0
                btnUp.Enabled = False
                btnDown.Enabled = False
                btnLeft.Enabled = False
                btnRight.Enabled = False
                txtMove.Enabled = False
                Label8.Enabled = False
            ElseIf rbPreset.Checked Then
                txtTextX.Enabled = False
                txtTextY.Enabled = False
                Label6.Enabled = False
                Label7.Enabled = False
                btnPosition.Enabled = True
                ' The preset placement takes the button's current ContentAlignment value, so it is
                ' whatever position btnPosition_Click last cycled to.
                TextPresetPlacing = btnPosition.TextAlign
                btnUp.Enabled = True
                btnDown.Enabled = True
                btnLeft.Enabled = True
                btnRight.Enabled = True
                txtMove.Enabled = True
                Label8.Enabled = True
            End If
        End If
        ' Each spacing box is enabled exactly when its own tiling direction is on, whichever
        ' branch ran above.
        txtHSpacing.Enabled = chkHTiling.Checked
        txtVSpacing.Enabled = chkVTiling.Checked
    End Sub

    ''' <summary>
    ''' Does the same as TilingCheck for the logo tab, using LogoPresetPlacing and the logo
    ''' controls; Label10 and Label12 follow txtLogoX and txtLogoY, and Label14 follows the logo
    ''' step box.
    ''' </summary>
    Private Sub LogoTilingCheck()
        If chkLogoHTiling.Checked Or chkLogoVTiling.Checked Then
            LogoPresetPlacing = 0
            If chkLogoHTiling.Checked = True And chkLogoVTiling.Checked = False Then
                txtLogoX.Enabled = False
                txtLogoY.Enabled = True
                rbCustomLogo.Enabled = True
                rbPresetLogo.Enabled = False
                btnLogoPosition.Enabled = False
                Label10.Enabled = False
                Label12.Enabled = True
            ElseIf chkLogoHTiling.Checked = False And chkLogoVTiling.Checked = True Then
                txtLogoX.Enabled = True
                txtLogoY.Enabled = False
                rbCustomLogo.Enabled = True
                rbPresetLogo.Enabled = False
                btnLogoPosition.Enabled = False
                Label10.Enabled = True
                Label12.Enabled = False
            ElseIf chkLogoHTiling.Checked = True And chkLogoVTiling.Checked = True Then
                txtLogoX.Enabled = False
                txtLogoY.Enabled = False
                rbCustomLogo.Enabled = False
                rbPresetLogo.Enabled = False
                btnLogoPosition.Enabled = False
                Label10.Enabled = False
                Label12.Enabled = False
            End If
            btnUpLogo.Enabled = False
            btnDownLogo.Enabled = False
            btnLeftLogo.Enabled = False
            btnRightLogo.Enabled = False
            txtMoveLogo.Enabled = False
            Label14.Enabled = False
        Else
            rbCustomLogo.Enabled = True
            rbPresetLogo.Enabled = True
            If rbCustomLogo.Checked Then
                txtLogoX.Enabled = True
                txtLogoY.Enabled = True
                Label10.Enabled = True
                Label12.Enabled = True
                btnLogoPosition.Enabled = False
                LogoPresetPlacing = 0
                btnUpLogo.Enabled = False
                btnDownLogo.Enabled = False
                btnLeftLogo.Enabled = False
                btnRightLogo.Enabled = False
                txtMoveLogo.Enabled = False
                Label14.Enabled = False
            ElseIf rbPresetLogo.Checked Then
                txtLogoX.Enabled = False
                txtLogoY.Enabled = False
                Label10.Enabled = False
                Label12.Enabled = False
                btnLogoPosition.Enabled = True
                ' The logo preset placement is read from btnLogoPosition's current alignment, as
                ' set by btnLogoPosition_Click.
                LogoPresetPlacing = btnLogoPosition.TextAlign
                btnUpLogo.Enabled = True
                btnDownLogo.Enabled = True
                btnLeftLogo.Enabled = True
                btnRightLogo.Enabled = True
                txtMoveLogo.Enabled = True
                Label14.Enabled = True
            End If
        End If
        txtLogoHSpacing.Enabled = chkLogoHTiling.Checked
        txtLogoVSpacing.Enabled = chkLogoVTiling.Checked
    End Sub

#Region " Text Tab "

    ''' <summary>
    ''' Stores the vertical tiling flag and spacing, updates the enabled states, then rebuilds the
    ''' preview. txtVSpacing_TextChanged replaces non-numeric text with 0 whenever that box changes.
    ''' </summary>
    Private Sub chkVTiling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVTiling.CheckedChanged
        TextVTiling = chkVTiling.Checked
        TextVSpacing = CInt(txtVSpacing.Text)
        TilingCheck()
        LoadPreview()
    End Sub


    ''' <summary>
    ''' The full-screen window gets the same Image object that the preview box shows, and it opens
    ''' modally with this form as owner.
    ''' </summary>
    Private Sub miFullScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFullScreen.Click
        frmFullscreen.Instance.PictureBox1.Image = picPreview.Image
        frmFullscreen.Instance.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Switching between custom and preset placing zeroes both nudge offsets before the controls
    ''' are re-enabled.
    ''' </summary>
    Private Sub rbCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustom.CheckedChanged
        TextMoveLeft = 0
        TextMoveUp = 0
        TilingCheck()
    End Sub

    Private Sub rbPreset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPreset.CheckedChanged
        TextMoveLeft = 0
        TextMoveUp = 0
        TilingCheck()
    End Sub

    Private Sub btnPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosition.Click

        ' Cycles the preset through the nine ContentAlignment positions in reading order. Within a
        ' row the enum values double (TopLeft 1, TopCenter 2, TopRight 4), so doubling moves one
        ' step right. At a row end the doubled value jumps to the next row's start: TopRight 4
        ' gives 8, which becomes MiddleLeft 16; MiddleRight 64 gives 128, which becomes BottomLeft
        ' 256; BottomRight 1024 gives 2048, which wraps to TopLeft 1.
        Dim Temp As Integer = btnPosition.TextAlign * 2
        If Temp = 8 Then Temp = ContentAlignment.MiddleLeft
        If Temp = 128 Then Temp = ContentAlignment.BottomLeft
        If Temp = 2048 Then Temp = ContentAlignment.TopLeft
        btnPosition.TextAlign = Temp
        TextPresetPlacing = btnPosition.TextAlign
        ' A new preset position starts with no nudge offset.
        TextMoveLeft = 0
        TextMoveUp = 0
        LoadPreview()

    End Sub

    Private Sub txtTextX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextX.KeyDown
        ' Typed coordinates reach the preview only when Enter is pressed; other keystrokes leave
        ' the preview as it is.
        If e.KeyCode = Keys.Enter Then
            LoadPreview()
        End If
    End Sub

    Private Sub txtTextY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextY.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoadPreview()
        End If
    End Sub


#Region " Move Text "
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        ' Each nudge adds the step in txtMove to the accumulated offset or subtracts it: up and
        ' left add, down and right subtract. Example: with step 2, pressing Up twice and Down once
        ' leaves TextMoveUp at 2.
        TextMoveUp += CDbl(txtMove.Text)
        LoadPreview()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        TextMoveUp -= CDbl(txtMove.Text)
        LoadPreview()
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        TextMoveLeft += CDbl(txtMove.Text)
        LoadPreview()
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        TextMoveLeft -= CDbl(txtMove.Text)
        LoadPreview()
    End Sub

    Private Sub txtMove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMove.TextChanged
        ' Keeps the step between 1 and 99. Blank or non-numeric text silently becomes 2, while a
        ' number out of range, such as 0 or 150, shows a message first. Writing 2 back raises
        ' TextChanged again, and that text passes both checks. Because this runs on every
        ' keystroke, typing 100 fails at its third digit.
        If IsNumeric(txtMove.Text) = False Then
            txtMove.Text = 2
        ElseIf (CDbl(txtMove.Text) > 99 Or CDbl(txtMove.Text) < 1) Then
            MsgBox("Please enter a value between 1 and 99")
            txtMove.Text = 2
        End If
    End Sub
#End Region

    Private Sub txtHSpacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHSpacing.TextChanged
        ' Non-numeric text, including a blank box, is replaced with 0. That assignment raises this
        ' handler again with "0" before the outer call goes on. CInt rounds decimals to the
        ' nearest whole number, with halves going to even (2.5 gives 2). Negative numbers are
        ' accepted.
        If IsNumeric(txtHSpacing.Text) = False Then txtHSpacing.Text = 0
        TextHSpacing = CInt(txtHSpacing.Text)
        LoadPreview()
    End Sub

    Private Sub txtVSpacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVSpacing.TextChanged
        If IsNumeric(txtVSpacing.Text) = False Then txtVSpacing.Text = 0
        TextVSpacing = CInt(txtVSpacing.Text)
        LoadPreview()
    End Sub

#End Region

#Region " Logo Tab "

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cancel leaves the path unchanged. A new path also raises txtLogoPath_TextChanged, which
        ' rebuilds the preview as well.
        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txtLogoPath.Text = OpenFileDialog2.FileName
        LoadPreview()
    End Sub

    Private Sub btnUpdatePreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadPreview()
    End Sub


    Private Sub tbLogoOpacity_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLogoOpacity.Scroll
        ' The label shows the trackbar value followed by " %"; for example, 40 gives "40 %".
        lblLogoOpacity.Text = Me.tbLogoOpacity.Value & " %"
        LoadPreview()
    End Sub


    Private Sub chkTransColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTransColor.CheckedChanged
        ' The transparent-colour caption, swatch and picker are usable only while the option is
        ' on, and IsTransparent mirrors the checkbox.
        Label13.Enabled = chkTransColor.Checked
        lblTransColor.Enabled = chkTransColor.Checked
        btnPickTransColor.Enabled = chkTransColor.Checked


        IsTransparent = chkTransColor.Checked

        LoadPreview()
    End Sub

    Private Sub btnPickTransColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPickTransColor.Click
        ' The picked colour becomes the swatch label's background, and TransparentColor is read
        ' from that label, so the two match after a pick. Cancel changes neither.
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            lblTransColor.BackColor = ColorDialog1.Color
            TransparentColor = lblTransColor.BackColor
            LoadPreview()
        End If
    End Sub

    Private Sub btnPresetLogoRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPresetLogoRotate.Click
        ' Opens the rotation presets at the button's top-left corner; (0,0) is in the button's own
        ' coordinates.
        conmnuLogoRotate.Show(btnPresetLogoRotate, New Point(0, 0))
    End Sub

    Private Sub nudLogoRotateDegree_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLogoRotateDegree.ValueChanged
        ' Draws a 20×20 dial for the angle. The origin moves to the centre, the drawing is rotated
        ' by the chosen degrees, and a 10-pixel line runs from the centre along the rotated x
        ' axis. In GDI+ y grows downward, so 90 points the line straight down and 270 points it
        ' straight up. The Graphics is disposed before the bitmap is handed to picLogoRotate.
        Dim NewRotateDegree As New Bitmap(20, 20)
        Dim g As Graphics = Graphics.FromImage(NewRotateDegree)
        g.TranslateTransform(10, 10)
        g.RotateTransform(Me.nudLogoRotateDegree.Value)
        g.DrawLine(Pens.Blue, 0, 0, 10, 0)
        g.Dispose()

        picLogoRotate.Image = NewRotateDegree

        LoadPreview()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' The preset items only set the NumericUpDown; its ValueChanged handler then redraws the
        ' dial and the preview. Choosing the angle already shown raises no ValueChanged, so
        ' nothing is redrawn.
        nudLogoRotateDegree.Value = 0
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        nudLogoRotateDegree.Value = 180
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        nudLogoRotateDegree.Value = 270
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        nudLogoRotateDegree.Value = 90
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        nudLogoRotateDegree.Value = 315
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        nudLogoRotateDegree.Value = 45
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        nudLogoRotateDegree.Value = 225
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        nudLogoRotateDegree.Value = 135
    End Sub

#Region " Move Logo "

    Private Sub rbPresetLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPresetLogo.CheckedChanged
        ' Switching logo placement mode zeroes the logo nudge offsets before LogoTilingCheck
        ' re-enables the controls.
        LogoMoveLeft = 0
        LogoMoveUp = 0
        LogoTilingCheck()
    End Sub

    Private Sub rbCustomLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustomLogo.CheckedChanged
        LogoMoveLeft = 0
        LogoMoveUp = 0
        LogoTilingCheck()
    End Sub

    Private Sub btnLogoPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogoPosition.Click

        ' Runs the same nine-position cycle as btnPosition_Click, for the logo's preset position
        ' and offsets.
        Dim Temp As Integer = btnLogoPosition.TextAlign * 2
        If Temp = 8 Then Temp = ContentAlignment.MiddleLeft
        If Temp = 128 Then Temp = ContentAlignment.BottomLeft
        If Temp = 2048 Then Temp = ContentAlignment.TopLeft
        btnLogoPosition.TextAlign = Temp
        LogoPresetPlacing = btnLogoPosition.TextAlign
        LogoMoveLeft = 0
        LogoMoveUp = 0
        LoadPreview()


    End Sub

    Private Sub txtMoveLogo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMoveLogo.TextChanged
        ' Applies the same 1-to-99 rule as txtMove: blank or non-numeric text becomes 2, and
        ' out-of-range numbers become 2 after a message.
        If IsNumeric(txtMoveLogo.Text) = False Then
            txtMoveLogo.Text = 2
        ElseIf (CDbl(txtMoveLogo.Text) > 99 Or CDbl(txtMoveLogo.Text) < 1) Then
            MsgBox("Please enter a value between 1 and 99")
            txtMoveLogo.Text = 2
        End If
    End Sub

    Private Sub btnUpLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpLogo.Click
        ' Logo nudges build up the same way as the text nudges, using the step in txtMoveLogo.
        LogoMoveUp += CDbl(txtMoveLogo.Text)
        LoadPreview()
    End Sub

    Private Sub btnDownLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownLogo.Click
        LogoMoveUp -= CDbl(txtMoveLogo.Text)
        LoadPreview()
    End Sub

    Private Sub btnLeftLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftLogo.Click
        LogoMoveLeft += CDbl(txtMoveLogo.Text)
        LoadPreview()
    End Sub

    Private Sub btnRightLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightLogo.Click
        LogoMoveLeft -= CDbl(txtMoveLogo.Text)
        LoadPreview()
    End Sub
#End Region

    Private Sub txtLogoX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoX.TextChanged
        ' Non-numeric logo coordinates, including a blank box, become 0 before the preview is
        ' rebuilt. Unlike the text coordinates, every change here refreshes the preview, not only
        ' Enter.
        If IsNumeric(txtLogoX.Text) = False Then txtLogoX.Text = 0
        LoadPreview()

    End Sub

    Private Sub txtLogoY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoY.TextChanged
        If IsNumeric(txtLogoY.Text) = False Then txtLogoY.Text = 0
        LoadPreview()

    End Sub

    Private Sub chkLogoHTiling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoHTiling.CheckedChanged
        ' Stores the horizontal logo tiling flag and spacing, then updates enabled states and the
        ' preview; txtLogoHSpacing_TextChanged keeps non-numeric text out of that box when it
        ' changes.
        LogoHTiling = chkLogoHTiling.Checked
        LogoHSpacing = CInt(txtLogoHSpacing.Text)
        LogoTilingCheck()
        LoadPreview()
    End Sub

    Private Sub chkLogoVTiling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoVTiling.CheckedChanged
        LogoVTiling = chkLogoVTiling.Checked
        LogoVSpacing = CInt(txtLogoVSpacing.Text)
        LogoTilingCheck()
        LoadPreview()
    End Sub

    Private Sub txtLogoHSpacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoHSpacing.TextChanged
        ' Applies the same rule as txtHSpacing: non-numeric text becomes 0, and CInt rounds
        ' decimals.
        If IsNumeric(txtLogoHSpacing.Text) = False Then txtLogoHSpacing.Text = 0
        LogoHSpacing = CInt(txtLogoHSpacing.Text)
        LoadPreview()
    End Sub

    Private Sub txtLogoVSpacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoVSpacing.TextChanged
        If IsNumeric(txtLogoVSpacing.Text) = False Then txtLogoVSpacing.Text = 0
        LogoVSpacing = CInt(txtLogoVSpacing.Text)
        LoadPreview()
    End Sub


    Private Sub txtLogoPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoPath.TextChanged
        ' Any change to the path text, whether typed or set by the dialog, rebuilds the preview.
        LoadPreview()
    End Sub

#End Region

#Region " Rename Tab "

    Private Sub btnFormatOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormatOption.Click

        ' Shows the macro menu at the button's corner; its items insert tokens into
        ' txtRenameFormat.
        conmnuRenameMacros.Show(btnFormatOption, New Point(0, 0))

    End Sub

    Private Sub RenameCheck()
        ' The format box and its macro button are usable only while renaming is on, and OutputName
        ' ignores the format otherwise.
        lblRenameFormat.Enabled = chkRename.Checked
        txtRenameFormat.Enabled = chkRename.Checked
        btnFormatOption.Enabled = chkRename.Checked
    End Sub

    Private Sub chkRename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRename.CheckedChanged
        RenameCheck()
    End Sub

#End Region

#Region " Resize Tab "


    Private Sub ResizeCheck()
        ' Resizing turns the mode radios and the aspect checkbox on or off. Label19 to Label22 and
        ' the percentage boxes follow percentage mode, while Label23, Label24, the absolute boxes
        ' and chkNoResizeSmallImage follow absolute mode. btnInfo depends only on chkAspectRatio,
        ' so it can be enabled while resizing is off.
        rbResizePercentage.Enabled = chkResize.Checked
        rbResizeAbsolute.Enabled = chkResize.Checked
        Label19.Enabled = chkResize.Checked And rbResizePercentage.Checked
        Label20.Enabled = chkResize.Checked And rbResizePercentage.Checked
        Label21.Enabled = chkResize.Checked And rbResizePercentage.Checked
        Label22.Enabled = chkResize.Checked And rbResizePercentage.Checked
        Label23.Enabled = chkResize.Checked And rbResizeAbsolute.Checked
        Label24.Enabled = chkResize.Checked And rbResizeAbsolute.Checked
        chkNoResizeSmallImage.Enabled = chkResize.Checked And rbResizeAbsolute.Checked
        chkAspectRatio.Enabled = chkResize.Checked
        txtPercentageW.Enabled = chkResize.Checked And rbResizePercentage.Checked
        txtPercentageH.Enabled = chkResize.Checked And rbResizePercentage.Checked
        txtAbsoluteW.Enabled = chkResize.Checked And rbResizeAbsolute.Checked
        txtAbsoluteH.Enabled = chkResize.Checked And rbResizeAbsolute.Checked
        btnInfo.Enabled = chkAspectRatio.Checked
    End Sub


    Private Sub chkResize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResize.CheckedChanged
        ResizeCheck()
    End Sub

    Private Sub rbResizePercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbResizePercentage.CheckedChanged
        ResizeCheck()
    End Sub

    Private Sub rbResizeAbsolute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbResizeAbsolute.CheckedChanged
        ResizeCheck()
    End Sub

    Private Sub chkAspectRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAspectRatio.CheckedChanged
        ResizeCheck()
        ' Locking the aspect ratio makes the height percentage follow the width.
        If chkAspectRatio.Checked Then txtPercentageH.Text = txtPercentageW.Text
    End Sub
#End Region

#Region " Saving Tab "

    Private Function ItemExists(ByVal Item As String) As Boolean

        Dim ListItem As ListViewItem
        ' Returns True at the first list row whose text equals Item under the = operator; an empty
        ' list gives False.
        For Each ListItem In lvImages.Items
            If ListItem.Text = Item Then
                Return True
            End If
        Next
        Return False

    End Function

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Cancel leaves the save path as it was.
        If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtSavePath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' A blank or whitespace-only folder stops the run before any image is opened.
        If txtSavePath.Text.Trim = "" Then
            MsgBox("Please choose the folder to save the watermarked images in.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' LoadPreview gathers the Text and Logo tabs into the watermark settings, and bText and
        ' bLogo tell which of the two are used.
        LoadPreview()
        Dim Logo As Image = Nothing
        ' The logo file is loaded once, reused for every image, and disposed after the loop.
        If bLogo Then Logo = Image.FromFile(txtLogoPath.Text)
        Dim Count As Integer
        For Each Item As ListViewItem In lvImages.Items
            Dim Source As Image = Image.FromFile(Item.Text)
            ' The source format is read before any change, because the "same as source" case saves
            ' with it.
            Dim SourceFormat As ImageFormat = Source.RawFormat
            Dim Target As Image = Source
            ' The text is drawn first and the logo over it, as in the preview.
            If bText Then Target = AddText(Target)
            If bLogo Then Target = AddLogo(Target, Logo)
            Dim NewSize As Size = ResizedSize(Target.Size)
            ' ResizedSize returns the original size when no resize applies, and a new Bitmap is
            ' made only when the size differs.
            If NewSize <> Target.Size Then Target = New Bitmap(Target, NewSize)
            ' The trial stamp goes on last, so resizing does not shrink it.
            Target = AdduMark(Target)
            Source.Dispose()

            ' Count rises before naming, so the first file is number 1 for the [#] macros. When
            ' the loop ends, Count holds the number of files saved, which the final message
            ' reports.
            Count += 1
            Dim SaveName As String = IO.Path.Combine(txtSavePath.Text, OutputName(Item.Text, Count))
            Select Case cmbOutputFormat.Text
                Case "JPG"
                    Dim Quality As New EncoderParameters(1)
                    ' JPEG quality is passed as a Long taken from nudJPGQuality, and
                    ' GetEncoderInfo is given the JPEG MIME type.
                    Quality.Param(0) = New EncoderParameter(Encoder.Quality, CLng(nudJPGQuality.Value))
                    Target.Save(SaveName & ".jpg", GetEncoderInfo("image/jpeg"), Quality)
                Case "BMP"
                    Target.Save(SaveName & ".bmp", ImageFormat.Bmp)
                Case "GIF"
                    Target.Save(SaveName & ".gif", ImageFormat.Gif)
                Case "PNG"
                    Target.Save(SaveName & ".png", ImageFormat.Png)
                Case "TIF"
                    Target.Save(SaveName & ".tif", ImageFormat.Tiff)
                Case Else 'Same as source
                    ' Any other entry keeps the source's own extension and RawFormat.
                    Target.Save(SaveName & IO.Path.GetExtension(Item.Text), SourceFormat)
            End Select
            Target.Dispose()
        Next
        If bLogo Then Logo.Dispose()
        MsgBox(Count & " watermarked images were saved in " & txtSavePath.Text, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The size a watermarked image is saved at, from the resize options. As the "!" message
    ''' says, absolute width and height with the aspect ratio kept are the largest size the image
    ''' is fitted into, and one of them alone gives the other from the aspect ratio.
    ''' </summary>
    Private Function ResizedSize(ByVal Original As Size) As Size
        ' With resizing off the size is unchanged. In percentage mode each side scales by its own
        ' box: 800×600 at 50 and 25 gives 400×150. Math.Round rounds halves to even.
        If Not chkResize.Checked Then Return Original
        If rbResizePercentage.Checked Then
            Return New Size(Math.Round(Original.Width * CInt(txtPercentageW.Text) / 100), Math.Round(Original.Height * CInt(txtPercentageH.Text) / 100))
        End If
        Dim W, H As Integer 'a blank box stays 0: not given
        ' A typed 0 counts the same as a blank box: that side is not given.
        If txtAbsoluteW.Text.Trim <> "" Then W = CInt(txtAbsoluteW.Text)
        If txtAbsoluteH.Text.Trim <> "" Then H = CInt(txtAbsoluteH.Text)
        If W = 0 And H = 0 Then Return Original
        ' With the small-image option on, an image already within every given limit is kept; for
        ' example, 300×200 with limits of 400×400 is not resized.
        If chkNoResizeSmallImage.Checked And (W = 0 Or Original.Width <= W) And (H = 0 Or Original.Height <= H) Then Return Original
        ' When both sides are given and the aspect ratio is not kept, the image is stretched to
        ' exactly W×H.
        If W > 0 And H > 0 And Not chkAspectRatio.Checked Then Return New Size(W, H)
        Dim Scale As Double
        ' Otherwise one scale factor applies to both sides. For an 800×600 image, W 400 alone
        ' gives 0.5 and so 400×300. W 400 with H 200 gives Min(0.5, 0.333), so 267×200. When only
        ' one side is given, the ratio is kept even with chkAspectRatio off.
        If W = 0 Then
            Scale = H / Original.Height
        ElseIf H = 0 Then
            Scale = W / Original.Width
        Else
            Scale = Math.Min(W / Original.Width, H / Original.Height)
        End If
        Return New Size(Math.Round(Original.Width * Scale), Math.Round(Original.Height * Scale))
    End Function

    ''' <summary>
    ''' The saved file's name without extension: the source's own name, or the rename format with
    ''' its macros filled in. Number is the image's place in the batch, from 1.
    ''' </summary>
    Private Function OutputName(ByVal SourcePath As String, ByVal Number As Integer) As String
        ' Example: the format "Trip_[###]_[O]" with Number 7 and source beach.jpg gives
        ' "Trip_007_beach". A number wider than its macro keeps all its digits, so 12345 with
        ' [####] gives "12345". [DD] puts the day first and [D] puts the month first.
        Dim Name As String = IO.Path.GetFileNameWithoutExtension(SourcePath)
        If Not chkRename.Checked Then Return Name
        ' Longer macros go first, so [#] does not eat into [##], and [O] last, so a source name
        ' is never read as a macro.
        Return txtRenameFormat.Text.Replace("[####]", Number.ToString("0000")).Replace("[###]", Number.ToString("000")) _
            .Replace("[##]", Number.ToString("00")).Replace("[#]", Number.ToString) _
            .Replace("[DD]", Now.ToString("ddMMyyyy")).Replace("[D]", Now.ToString("MMddyyyy")).Replace("[O]", Name)
    End Function

#End Region


#Region " tcMenu "
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' SelectedIndex is zero-based, so 3 selects the fourth tab.
        TabControl1.SelectedIndex = 3
    End Sub

#End Region

#Region " conmnuRenameMacros "

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' Each macro item inserts its token at the caret. Any selected text is kept, and the token
        ' goes before it.
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[O]")
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[#]")
    End Sub


    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[##]")
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[###]")
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[####]")
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[D]")
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        txtRenameFormat.Text = txtRenameFormat.Text.Insert(txtRenameFormat.SelectionStart, "[DD]")
    End Sub

    Private Sub txtRenameFormat_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRenameFormat.Validating

        ' A blank format becomes "[O]" when the box loses focus, and OutputName turns that into
        ' the source's own name.
        If txtRenameFormat.Text.Trim = "" Then txtRenameFormat.Text = "[O]"

    End Sub

#End Region

#Region " ResizeCheck "
    Private Sub txtPercentageH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPercentageH.TextChanged
        ' Blank, non-numeric or negative text becomes 100, and that assignment raises this handler
        ' again. With the aspect ratio locked, a valid value is copied to the width box, whose
        ' handler copies the same text back here.
        If txtPercentageH.Text.Trim = "" Then
            txtPercentageH.Text = 100
        ElseIf Not IsNumeric(txtPercentageH.Text) Then
            txtPercentageH.Text = 100
        ElseIf CInt(txtPercentageH.Text) < 0 Then
            txtPercentageH.Text = 100
        Else
            If chkAspectRatio.Checked Then
                txtPercentageW.Text = txtPercentageH.Text
            End If

        End If
    End Sub

    Private Sub txtPercentageW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPercentageW.TextChanged
        ' Mirrors txtPercentageH_TextChanged: bad input becomes 100, and a locked aspect ratio
        ' copies the width into the height box.
        If txtPercentageW.Text.Trim = "" Then
            txtPercentageW.Text = 100
        ElseIf Not IsNumeric(txtPercentageW.Text) Then
            txtPercentageW.Text = 100
        ElseIf CInt(txtPercentageW.Text) < 0 Then
            txtPercentageW.Text = 100
        Else
            If chkAspectRatio.Checked Then
                txtPercentageH.Text = txtPercentageW.Text
            End If
        End If
    End Sub

    Private Sub txtAbsolute_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAbsoluteW.TextChanged, txtAbsoluteH.TextChanged
        ' Blank is valid here: absolute resizing takes a width, a height or both. Input that is
        ' not a number, or is negative, is cleared.
        Dim txtAbsolute As TextBox = CType(sender, TextBox)
        ' This one handler serves both absolute boxes through sender. Clearing a box raises
        ' TextChanged again, and that call stops at the blank check.
        If txtAbsolute.Text.Trim = "" Then Exit Sub
        If Not IsNumeric(txtAbsolute.Text) OrElse CInt(txtAbsolute.Text) < 0 Then txtAbsolute.Text = ""
    End Sub

#End Region

End Class
