' Menu and control handlers of the main form: saving and loading text and logo watermark settings
' as small XML files under the application's Settings folder, switching the preview mode, dragging
' the preview image, and opening dialogs, help and web pages. Text and logo settings each make a
' round trip: the save handler writes the element names that the matching load handler compares
' against, and the name last loaded or saved is kept in LoadedTextSettings or LoadedLogoSettings
' so a later save can offer to overwrite it. Each loader keeps CanLoad False while it fills the
' controls, then sets it True before its single LoadPreview call. The three picPreview mouse
' handlers share MoveFlag, MoveX and MoveY to pan the image inside pnlPreview.
Imports System.IO
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        ' CanLoad stays False through the dialog and the control updates below, and is set back to
        ' True both when a file was read and when nothing was chosen.
        Me.CanLoad = False
        frmLoadSetings.Mode = frmLoadSetings.LoadMode.Text
        frmLoadSetings.Instance.ShowDialog(Me)
        ' The load dialog leaves its choice in LoadFileName and LoadFileType, so only a non-empty
        ' name of type Text is read; otherwise nothing on the form changes except CanLoad.
        If LoadFileName <> "" And LoadFileType = "Text" Then

            ' The font parts are gathered from separate elements and combined once after the loop.
            ' Style must come before Underline and Strike in the file, because Style assigns
            ' fStyle outright while those two add to it; the save handler writes them in that
            ' order.
            Dim fName As String
            Dim fSize As Integer
            Dim fStyle As FontStyle
            Dim isStrikeout, isUnderline As Boolean
            Dim tReader As New XmlTextReader(Application.StartupPath & "\Settings\Text\" & LoadFileName & ".ust")
            ' Read visits every node. The name check skips unnamed nodes such as text content, and
            ' each branch also requires an Element node so end tags with the same name are
            ' ignored. Matching is by name at any depth, so Name inside Font or Left inside
            ' CustomPosition is found without tracking parents.
            Do While tReader.Read()
                If Not tReader.Name = String.Empty Then
                    If tReader.Name = "Text" And tReader.NodeType = XmlNodeType.Element Then
                        ' The saver stores line breaks as |BR|, so the text element stays on one
                        ' line, and they are restored here.
                        txtText.Text = tReader.ReadString.Replace("|BR|", vbNewLine)
                    ElseIf tReader.Name = "Name" And tReader.NodeType = XmlNodeType.Element Then
                        fName = tReader.ReadString
                    ElseIf tReader.Name = "Style" And tReader.NodeType = XmlNodeType.Element Then
                        ' The number is converted implicitly to FontStyle; it holds only the bits
                        ' other than underline and strikeout, e.g. 3 for Bold plus Italic.
                        fStyle = tReader.ReadString
                    ElseIf tReader.Name = "Size" And tReader.NodeType = XmlNodeType.Element Then
                        ' Size was saved from a Single, so a fractional value is rounded by VB's
                        ' half-to-even conversion, e.g. 10.5 becomes 10 and 11.5 becomes 12.
                        fSize = tReader.ReadString
                    ElseIf tReader.Name = "Underline" And tReader.NodeType = XmlNodeType.Element Then
                        ' Flags are the 0 or 1 written by BooleanToShort; any non-zero number
                        ' reads as True.
                        isUnderline = CBool(CInt(tReader.ReadString))
                        If isUnderline = True Then
                            ' Adding is safe because the saved Style never has this bit set: with
                            ' Style 3 and Underline 1, fStyle becomes 3 + 4 = 7.
                            fStyle += FontStyle.Underline
                        End If
                    ElseIf tReader.Name = "Strike" And tReader.NodeType = XmlNodeType.Element Then
                        isStrikeout = CBool(CInt(tReader.ReadString))
                        If isStrikeout = True Then
                            fStyle += FontStyle.Strikeout
                        End If
                    ElseIf tReader.Name = "Shadow" And tReader.NodeType = XmlNodeType.Element Then
                        chkShadow.Checked = CBool(CInt(tReader.ReadString))
                    ElseIf tReader.Name = "Color" And tReader.NodeType = XmlNodeType.Element Then
                        ' Colors are stored as the signed value from ToArgb, so opaque colors are
                        ' negative, e.g. opaque white is -1.
                        lblTextColor.BackColor = Color.FromArgb(CInt(tReader.ReadString))
                    ElseIf tReader.Name = "ShadowColor" And tReader.NodeType = XmlNodeType.Element Then
                        lblShadowColor.BackColor = Color.FromArgb(CInt(tReader.ReadString))
                    ElseIf tReader.Name = "Opacity" And tReader.NodeType = XmlNodeType.Element Then
                        ' A TrackBar throws if the value lies outside its Minimum to Maximum
                        ' range. The label repeats the value with a percent sign, e.g. 60 shows as
                        ' 60%.
                        trkBarTextOpacity.Value = tReader.ReadString
                        lblTextOpacity.Text = trkBarTextOpacity.Value & "%"
                    ElseIf tReader.Name = "RotateDegree" And tReader.NodeType = XmlNodeType.Element Then
                        ' NumericUpDown throws for values outside its range; CInt rounds a saved
                        ' decimal to a whole number first.
                        nudRotateDegree.Value = CInt(tReader.ReadString)
                    ElseIf tReader.Name = "Positioning" And tReader.NodeType = XmlNodeType.Element Then
                        ' A value other than Preset or Custom, or a missing element, leaves both
                        ' radio buttons as they were.
                        Dim Positioning As String = tReader.ReadString
                        If Positioning = "Preset" Then
                            rbPreset.Checked = True
                        ElseIf Positioning = "Custom" Then
                            Me.rbCustom.Checked = True
                        End If
                    ElseIf tReader.Name = "Align" And tReader.NodeType = XmlNodeType.Element Then
                        ' The number written from CInt(TextAlign) is converted back to a
                        ' ContentAlignment by implicit conversion.
                        btnPosition.TextAlign = tReader.ReadString
                    ElseIf tReader.Name = "MoveBy" And tReader.NodeType = XmlNodeType.Element Then
                        txtMove.Text = tReader.ReadString
                    ElseIf tReader.Name = "MoveUp" And tReader.NodeType = XmlNodeType.Element Then
                        ' TextMoveUp and TextMoveLeft were saved with ToString and are assigned
                        ' back from the string by implicit conversion.
                        TextMoveUp = tReader.ReadString
                    ElseIf tReader.Name = "MoveLeft" And tReader.NodeType = XmlNodeType.Element Then
                        TextMoveLeft = tReader.ReadString
                    ElseIf tReader.Name = "Left" And tReader.NodeType = XmlNodeType.Element Then
                        txtTextX.Text = tReader.ReadString
                    ElseIf tReader.Name = "Top" And tReader.NodeType = XmlNodeType.Element Then
                        txtTextY.Text = tReader.ReadString
                    ElseIf tReader.Name = "HTiling" And tReader.NodeType = XmlNodeType.Element Then
                        chkHTiling.Checked = CBool(CInt(tReader.ReadString))
                    ElseIf tReader.Name = "HSpacing" And tReader.NodeType = XmlNodeType.Element Then
                        txtHSpacing.Text = tReader.ReadString
                    ElseIf tReader.Name = "VTiling" And tReader.NodeType = XmlNodeType.Element Then
                        chkVTiling.Checked = CBool(CInt(tReader.ReadString))
                    ElseIf tReader.Name = "VSpacing" And tReader.NodeType = XmlNodeType.Element Then
                        txtVSpacing.Text = tReader.ReadString
                    End If
                End If
            Loop

            ' The font is built only after the whole file is read, so every part is known. The
            ' save handler reads its name, size and style back from TextFont.
            TextFont = New Font(fName, fSize, fStyle)
            tReader.Close()
            tReader = Nothing
            ' CanLoad must be True before LoadPreview so the preview can use the freshly loaded
            ' settings; tab 1 is shown for the text settings.
            Me.CanLoad = True
            TabControl1.SelectedIndex = 1
            Me.LoadPreview()
            ' Remembering the loaded name lets a later save offer to overwrite it.
            LoadedTextSettings = LoadFileName
            sbPnlTextSettingName.Text = LoadedTextSettings
        End If
        ' This also covers the path where nothing was loaded; on the loaded path it repeats the
        ' assignment above.
        Me.CanLoad = True
    End Sub

    ''' <summary>
    ''' Writes the text watermark controls to Settings\Text\&lt;name&gt;.ust in the format
    ''' MenuItem32_Click reads. The name is either the setting loaded or saved last, if the user
    ''' agrees to overwrite it, or a new one from an InputBox.
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim FileName As String
        Dim overw As Boolean
        Dim SetName As String
        ' As for logo settings, overw is False only when the user agreed to overwrite the setting
        ' already loaded.
        If LoadedTextSettings = "" Then
            SetName = InputBox("Enter the name for the current setting", "Save Text Watermark Settings")
            overw = True
        Else
            If MsgBox("Overwrite existing settings on " & LoadedTextSettings & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SetName = LoadedTextSettings
                overw = False
            Else
                SetName = InputBox("Enter the name for the current setting", "Save Text Watermark Settings")
                overw = True
            End If
        End If

        ' InputBox returns an empty string on Cancel, so cancelling, or entering only spaces, ends
        ' the save without writing anything.
        If SetName.Trim = "" Then Exit Sub

        ' CreateDirectory also creates the Settings folder if it is missing.
        If Not Directory.Exists(Application.StartupPath & "\Settings\Text") Then
            Directory.CreateDirectory(Application.StartupPath & "\Settings\Text")
        End If
        ' The name goes into the path unchanged, e.g. Corner gives
        ' StartupPath\Settings\Text\Corner.ust, the same path the loader builds from LoadFileName.
        FileName = Application.StartupPath & "\Settings\Text\" & SetName & ".ust"

        ' The second prompt appears only for a typed name (overw True). When the user has already
        ' agreed to overwrite the loaded setting, the file is replaced without asking again.
        If File.Exists(FileName) And overw = True Then
            If MsgBox("A setting with the same name exists. Overwrite?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' The name is remembered and shown in the status bar before the file is written.
        LoadedTextSettings = SetName
        sbPnlTextSettingName.Text = LoadedTextSettings

        ' False makes the writer replace any existing file rather than append to it.
        Dim swr As New StreamWriter(FileName, False)

        ' Element names match the ones the text loader compares against. Line breaks are kept
        ' as |BR|, and Style leaves out underline and strikeout, which the loader adds from their
        ' own elements after it.
        swr.WriteLine("<?xml version=""1.0""?>")
        swr.WriteLine("<TextSettings>")
        ' Escape turns &, <, >, quotes and apostrophes into entities, so that XmlTextReader can
        ' parse the file, e.g. A & B is written as A &amp; B. The other text box values below are
        ' written as typed.
        swr.WriteLine("<Text>" & Security.SecurityElement.Escape(txtText.Text.Replace(vbNewLine, "|BR|")) & "</Text>")
        swr.WriteLine("<Font>")
        swr.WriteLine("<Name>" & TextFont.Name & "</Name>")
        ' Size is the Single from the font and may be fractional, e.g. 10.5.
        swr.WriteLine("<Size>" & TextFont.Size.ToString & "</Size>")
        ' The underline and strikeout bits are masked out because they get their own elements.
        ' Bold plus Underline (1 + 4 = 5) is written as 1, and the loader adds the 4 back from
        ' Underline.
        swr.WriteLine("<Style>" & CInt(TextFont.Style And Not (FontStyle.Underline Or FontStyle.Strikeout)).ToString & "</Style>")
        swr.WriteLine("<Underline>" & BooleanToShort(TextFont.Underline).ToString & "</Underline>")
        swr.WriteLine("<Strike>" & BooleanToShort(TextFont.Strikeout).ToString & "</Strike>")
        swr.WriteLine("</Font>")
        swr.WriteLine("<Shadow>" & BooleanToShort(chkShadow.Checked).ToString & "</Shadow>")
        swr.WriteLine("<Color>" & lblTextColor.BackColor.ToArgb.ToString & "</Color>")
        swr.WriteLine("<ShadowColor>" & lblShadowColor.BackColor.ToArgb.ToString & "</ShadowColor>")
        swr.WriteLine("<Opacity>" & trkBarTextOpacity.Value.ToString & "</Opacity>")
        swr.WriteLine("<RotateDegree>" & nudRotateDegree.Value.ToString & "</RotateDegree>")
        ' If neither radio button is checked, no Positioning element is written and the loader
        ' leaves the radio buttons unchanged.
        If rbPreset.Checked = True Then
            swr.WriteLine("<Positioning>Preset</Positioning>")
        ElseIf rbCustom.Checked = True Then
            swr.WriteLine("<Positioning>Custom</Positioning>")
        End If
        swr.WriteLine("<PresetPosition>")
        ' The alignment enum is stored as its integer value; the loader converts it back.
        swr.WriteLine("<Align>" & CInt(Me.btnPosition.TextAlign).ToString & "</Align>")
        swr.WriteLine("<MoveBy>" & txtMove.Text & "</MoveBy>")
        swr.WriteLine("<MoveUp>" & TextMoveUp.ToString & "</MoveUp>")
        swr.WriteLine("<MoveLeft>" & TextMoveLeft.ToString & "</MoveLeft>")
        swr.WriteLine("</PresetPosition>")
        swr.WriteLine("<CustomPosition>")
        swr.WriteLine("<Left>" & txtTextX.Text & "</Left>")
        swr.WriteLine("<Top>" & txtTextY.Text & "</Top>")
        swr.WriteLine("</CustomPosition>")
        swr.WriteLine("<HTiling>" & BooleanToShort(Me.chkHTiling.Checked).ToString & "</HTiling>")
        swr.WriteLine("<HSpacing>" & txtHSpacing.Text & "</HSpacing>")
        swr.WriteLine("<VTiling>" & BooleanToShort(Me.chkVTiling.Checked).ToString & "</VTiling>")
        swr.WriteLine("<VSpacing>" & txtVSpacing.Text & "</VSpacing>")
        swr.WriteLine("</TextSettings>")

        ' Close flushes the buffered lines and releases the file, so the loader can open it and
        ' read the whole content.
        swr.Close()
        swr = Nothing
    End Sub

    ''' <summary>
    ''' Does the same as the text save handler for the logo controls, writing
    ''' Settings\Logo\&lt;name&gt;.usl in the format MenuItem35_Click reads. The name choice, the
    ''' overwrite prompts and the early exit on an empty name follow the same rules.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim FileName As String
        Dim overw As Boolean
        Dim SetName As String
        If LoadedLogoSettings = "" Then
            SetName = InputBox("Enter the name for the current setting", "Save Logo Watermark Settings")
            overw = True
        Else
            If MsgBox("Overwrite existing settings on " & LoadedLogoSettings & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SetName = LoadedLogoSettings
                overw = False
            Else
                SetName = InputBox("Enter the name for the current setting", "Save Logo Watermark Settings")
                overw = True
            End If
        End If

        If SetName.Trim = "" Then Exit Sub

        If Not Directory.Exists(Application.StartupPath & "\Settings\Logo") Then
            Directory.CreateDirectory(Application.StartupPath & "\Settings\Logo")
        End If
        FileName = Application.StartupPath & "\Settings\Logo\" & SetName & ".usl"

        If File.Exists(FileName) And overw = True Then
            If MsgBox("A setting with the same name exists. Overwrite?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        LoadedLogoSettings = SetName
        sbPnlLogoSettingName.Text = LoadedLogoSettings

        Dim swr As New StreamWriter(FileName, False)

        swr.WriteLine("<?xml version=""1.0""?>")
        swr.WriteLine("<LogoSettings>")
        ' The path is escaped like the watermark text, so characters such as & in a folder name
        ' keep the file readable as XML.
        swr.WriteLine("<LogoPath>" & Security.SecurityElement.Escape(txtLogoPath.Text) & "</LogoPath>")
        swr.WriteLine("<Opacity>" & tbLogoOpacity.Value.ToString & "</Opacity>")
        swr.WriteLine("<TransColor>" & BooleanToShort(chkTransColor.Checked).ToString & "</TransColor>")
        ' This is the color made transparent when TransColor is 1, stored as the signed ARGB
        ' value.
        swr.WriteLine("<Color>" & lblTransColor.BackColor.ToArgb.ToString & "</Color>")
        swr.WriteLine("<RotateDegree>" & nudLogoRotateDegree.Value.ToString & "</RotateDegree>")
        If rbPresetLogo.Checked = True Then
            swr.WriteLine("<Positioning>Preset</Positioning>")
        ElseIf rbCustomLogo.Checked = True Then
            swr.WriteLine("<Positioning>Custom</Positioning>")
        End If
        swr.WriteLine("<PresetPosition>")
        swr.WriteLine("<Align>" & CInt(Me.btnLogoPosition.TextAlign).ToString & "</Align>")
        swr.WriteLine("<MoveBy>" & txtMoveLogo.Text & "</MoveBy>")
        swr.WriteLine("<MoveUp>" & LogoMoveUp.ToString & "</MoveUp>")
        swr.WriteLine("<MoveLeft>" & LogoMoveLeft.ToString & "</MoveLeft>")
        swr.WriteLine("</PresetPosition>")
        swr.WriteLine("<CustomPosition>")
        swr.WriteLine("<Left>" & txtLogoX.Text & "</Left>")
        swr.WriteLine("<Top>" & txtLogoY.Text & "</Top>")
        swr.WriteLine("</CustomPosition>")
        swr.WriteLine("<HTiling>" & BooleanToShort(Me.chkLogoHTiling.Checked).ToString & "</HTiling>")
        swr.WriteLine("<HSpacing>" & txtLogoHSpacing.Text & "</HSpacing>")
        swr.WriteLine("<VTiling>" & BooleanToShort(Me.chkLogoVTiling.Checked).ToString & "</VTiling>")
        swr.WriteLine("<VSpacing>" & txtLogoVSpacing.Text & "</VSpacing>")
        swr.WriteLine("</LogoSettings>")

        swr.Close()
        swr = Nothing
    End Sub

    ''' <summary>
    ''' Gives 1 for True and 0 for False, the flag form used in both settings files. VB's own
    ''' CShort(True) would give -1. The loaders read the flags back with CBool(CInt(...)).
    ''' </summary>
    Private Function BooleanToShort(ByVal Value As Boolean) As Short
        If Value Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Loads a .usl file chosen in the shared load dialog in logo mode into the logo controls. It
    ''' follows the same reading rules as the text loader: the CanLoad handling, matching element
    ''' names at any depth, and Element nodes only.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Me.CanLoad = False
        frmLoadSetings.Mode = frmLoadSetings.LoadMode.Logo
        frmLoadSetings.Instance.ShowDialog(Me)
        ' Only a non-empty name of type Logo is read, so a choice made in text mode is not opened
        ' from the logo folder.
        If LoadFileName <> "" And LoadFileType = "Logo" Then

            Dim logReader As New XmlTextReader(Application.StartupPath & "\Settings\Logo\" & LoadFileName & ".usl")
            Do While logReader.Read()
                If Not logReader.Name = String.Empty Then
                    If logReader.Name = "LogoPath" And logReader.NodeType = XmlNodeType.Element Then
                        txtLogoPath.Text = logReader.ReadString
                    ElseIf logReader.Name = "Opacity" And logReader.NodeType = XmlNodeType.Element Then
                        ' The TrackBar throws if the value is outside its range; the label mirrors
                        ' it as a percentage.
                        Me.tbLogoOpacity.Value = logReader.ReadString
                        Me.lblLogoOpacity.Text = Me.tbLogoOpacity.Value & "%"
                    ElseIf logReader.Name = "TransColor" And logReader.NodeType = XmlNodeType.Element Then
                        Me.chkTransColor.Checked = CBool(CInt(logReader.ReadString))
                    ElseIf logReader.Name = "Color" And logReader.NodeType = XmlNodeType.Element Then
                        Me.lblTransColor.BackColor = Color.FromArgb(CInt(logReader.ReadString))
                    ElseIf logReader.Name = "RotateDegree" And logReader.NodeType = XmlNodeType.Element Then
                        Me.nudLogoRotateDegree.Value = CInt(logReader.ReadString)
                    ElseIf logReader.Name = "Positioning" And logReader.NodeType = XmlNodeType.Element Then
                        Dim Positioning As String = logReader.ReadString
                        If Positioning = "Preset" Then
                            rbPresetLogo.Checked = True
                        ElseIf Positioning = "Custom" Then
                            rbCustomLogo.Checked = True
                        End If
                    ElseIf logReader.Name = "Align" And logReader.NodeType = XmlNodeType.Element Then
                        ' CInt gives the stored integer, which is then converted implicitly to
                        ' ContentAlignment.
                        Me.btnLogoPosition.TextAlign = CInt(logReader.ReadString)
                    ElseIf logReader.Name = "MoveBy" And logReader.NodeType = XmlNodeType.Element Then
                        txtMoveLogo.Text = logReader.ReadString
                    ElseIf logReader.Name = "MoveUp" And logReader.NodeType = XmlNodeType.Element Then
                        LogoMoveUp = CInt(logReader.ReadString)
                    ElseIf logReader.Name = "MoveLeft" And logReader.NodeType = XmlNodeType.Element Then
                        LogoMoveLeft = CInt(logReader.ReadString)
                    ElseIf logReader.Name = "Left" And logReader.NodeType = XmlNodeType.Element Then
                        txtLogoX.Text = logReader.ReadString
                    ElseIf logReader.Name = "Top" And logReader.NodeType = XmlNodeType.Element Then
                        Me.txtLogoY.Text = logReader.ReadString
                    ElseIf logReader.Name = "HTiling" And logReader.NodeType = XmlNodeType.Element Then
                        Me.chkLogoHTiling.Checked = CBool(CInt(logReader.ReadString))
                    ElseIf logReader.Name = "HSpacing" And logReader.NodeType = XmlNodeType.Element Then
                        txtLogoHSpacing.Text = logReader.ReadString
                    ElseIf logReader.Name = "VTiling" And logReader.NodeType = XmlNodeType.Element Then
                        Me.chkLogoVTiling.Checked = CBool(CInt(logReader.ReadString))
                    ElseIf logReader.Name = "VSpacing" And logReader.NodeType = XmlNodeType.Element Then
                        txtLogoVSpacing.Text = logReader.ReadString
                    End If
                End If
            Loop
            logReader.Close()
            logReader = Nothing
            Me.CanLoad = True
            ' Tab 2 holds the logo settings and is the same tab Button5 selects.
            TabControl1.SelectedIndex = 2
            Me.LoadPreview()
            ' Remembering the name lets the logo save handler offer to overwrite this setting.
            LoadedLogoSettings = LoadFileName
            sbPnlLogoSettingName.Text = LoadedLogoSettings
        End If
        Me.CanLoad = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Switches to the logo tab, tab 2, the same one the logo loader selects.
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ' Each time, the shared full-screen instance gets the current preview image and is shown
        ' modal to this form.
        frmFullscreen.Instance.PictureBox1.Image = Me.picPreview.Image
        frmFullscreen.Instance.ShowDialog(Me)
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        ' The check mark is toggled first, and its new state decides whether the Explorer entry is
        ' added or removed.
        MenuItem43.Checked = Not MenuItem43.Checked
        If MenuItem43.Checked = True Then
            Main.AddToExplorer()
        Else
            Main.RemoveFromExplorer()
        End If
    End Sub

    ''' <summary>
    ''' Menu items 44 and 49 both choose preview mode 1, and 45 and 48 both choose mode 0. Each of
    ''' the four handlers sets all four check marks, so both pairs agree whichever item was clicked.
    ''' The preview image is reloaded before the preview is redrawn.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        MenuItem44.Checked = True
        MenuItem45.Checked = False
        MenuItem49.Checked = True
        MenuItem48.Checked = False
        PreviewMode = 1
        Me.LoadPreviewImage()
        Me.LoadPreview()
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        MenuItem45.Checked = True
        MenuItem44.Checked = False
        MenuItem49.Checked = False
        MenuItem48.Checked = True
        PreviewMode = 0
        Me.LoadPreviewImage()
        Me.LoadPreview()
    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        MenuItem44.Checked = True
        MenuItem45.Checked = False
        MenuItem49.Checked = True
        MenuItem48.Checked = False
        PreviewMode = 1
        Me.LoadPreviewImage()
        Me.LoadPreview()
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        MenuItem45.Checked = True
        MenuItem44.Checked = False
        MenuItem49.Checked = False
        MenuItem48.Checked = True
        PreviewMode = 0
        Me.LoadPreviewImage()
        Me.LoadPreview()
    End Sub

    ''' <summary>
    ''' SpecialChar is set by the special character dialog, and an empty value means nothing was
    ''' chosen. The character is inserted at SelectionStart, before any selected text rather than
    ''' replacing it.
    ''' </summary>
    Private Sub btnSpecialChar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpecialChar.Click
        Dim frmSC As New frmSpecialChar
        frmSC.ShowDialog(Me)
        If SpecialChar <> "" Then
            txtText.Text = txtText.Text.Insert(txtText.SelectionStart, SpecialChar)
        End If
    End Sub

    ''' <summary>
    ''' Delete removes only the first selected item, then selects the first remaining item so the
    ''' list keeps a selection while it is not empty. CheckImageCount runs after every Delete press,
    ''' even when nothing was removed.
    ''' </summary>
    Private Sub lvImages_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvImages.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lvImages.SelectedItems.Count > 0 Then
                lvImages.Items.Remove(lvImages.SelectedItems(0))
            End If
            If lvImages.Items.Count > 0 Then
                lvImages.Items(0).Selected = True
            End If
            CheckImageCount()
        End If
    End Sub

    ''' <summary>
    ''' Shows a fixed help text on how the absolute resize height, width and aspect ratio options
    ''' combine.
    ''' </summary>
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Dim msg As String
        msg = "When you select the absolute resizing option, you need to specify either height, width or both." & _
        vbNewLine & vbNewLine & "If you specify both the height and width then it will be taken as a maximum " & _
        "limit up to which an image will be resized. If you specify either height or width then the opposite will be" & _
        " calculated accordingly." & vbNewLine & vbNewLine & "In order to preserve the aspect ratio, you need to" & _
        " check the Preserver Aspect Ratio option. This will ensure that the image is resized proportionately. If " & _
        "this option is not selected and both the height and the width are specified then the image will be resized " & _
        "regardless of the aspect ratio of width and height."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Starts a drag and records the grab point, in picture coordinates, that MouseMove measures
    ''' from.
    ''' </summary>
    Private Sub picPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseDown
        MoveFlag = True
        MoveX = e.X
        MoveY = e.Y
    End Sub

    ''' <summary>
    ''' The offset from the grab point is applied to the picture's position. For Left -50, grabbed
    ''' at X 200 and now at 190, NewX = -50 - 10 = -60. A move is accepted only if the left edge
    ''' stays negative and the right edge stays past the panel, e.g. an 800-wide picture in a
    ''' 500-wide panel allows NewX from -299 to -1. The scroll bars are set to the opposite value so
    ''' they follow the image; each axis is checked on its own.
    ''' </summary>
    Private Sub picPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseMove
        If MoveFlag = True Then
            Dim NewX, NewY As Integer
            NewX = Me.picPreview.Left - (MoveX - e.X)
            NewY = Me.picPreview.Top - (MoveY - e.Y)

            If NewX < 0 And Me.picPreview.Width + NewX > Me.pnlPreview.Width Then
                Me.picPreview.Left = NewX
                hsbar.Value = -NewX
            End If

            If NewY < 0 And Me.picPreview.Height + NewY > Me.pnlPreview.Height Then
                Me.picPreview.Top = NewY
                vsbar.Value = -NewY
            End If

        End If
    End Sub

    ''' <summary>
    ''' Ends the drag, so later mouse moves no longer move the picture.
    ''' </summary>
    Private Sub picPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPreview.MouseUp
        MoveFlag = False
    End Sub

    ''' <summary>
    ''' Opens the contact web page in the shell's default handler for web addresses.
    ''' </summary>
    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Process.Start("http://www.vendor.example/uMark/ContactUsUmark.aspx?o=ProTrial")
    End Sub

    ''' <summary>
    ''' Shows a new About dialog, modal to this form.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Dim frmAboutDlg As New frmAbout
        frmAboutDlg.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the user guide PDF from the program folder with the default viewer for PDF files.
    ''' </summary>
    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Process.Start(Application.StartupPath & "\User Guide.pdf")
    End Sub

    ''' <summary>
    ''' Shows a new tips dialog, modal to this form.
    ''' </summary>
    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        Dim frmTipsDlg As New frmTips
        frmTipsDlg.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Public entry point for adding image paths from outside this form. The window is restored if
    ''' minimized and made TopMost for the duration, and DoEvents lets it paint before the list is
    ''' filled. Paths already listed are skipped through ItemExists. Width -1 resizes the path
    ''' column to fit its longest entry, and TopMost is cleared afterwards.
    ''' </summary>
    Public Sub AddImages(ByVal Images As String())
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.TopMost = True
        Me.Show()
        Application.DoEvents()
        For Each itm As String In Images
            If Not ItemExists(itm) Then
                lvImages.Items.Add(itm, 0)
            End If
        Next
        ImagePath.Width = -1
        CheckImageCount()
        Me.TopMost = False
    End Sub

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        Process.Start("http://www.vendor.example/Forum/Default.aspx?g=forum&c=4")
    End Sub

    ''' <summary>
    ''' The versions are compared as plain strings, so any difference from the reported latest
    ''' version, not only a newer one, leads to the download offer.
    ''' </summary>
    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        Dim cUm As New Landaren.CheckUpdates
        Dim LatestVersion As String = cUm.GetLatestVersion("uMark Professional")
        If MarketVersion <> LatestVersion Then
            If MsgBox("A new version of uMark Professional is available. Would you like to download it now?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Process.Start("http://www.vendor.example/umark/DownloadUmark.aspx?o=PrpTrial")
            End If
        Else
            MsgBox("No updates available. You are having the most recent version of uMark Professional.", MsgBoxStyle.Information)
        End If
    End Sub


    ''' <summary>
    ''' Opens the videos web page with the shell's default handler.
    ''' </summary>
    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Process.Start("http://www.vendor.example/umark/Videos.aspx?o=PrpTrial")
    End Sub


    ''' <summary>
    ''' Opens the purchase address returned by GetBuyNowURL.
    ''' </summary>
    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Process.Start(GetBuyNowURL())
    End Sub


    ''' <summary>
    ''' The JPEG quality controls are shown only when the chosen format text is exactly JPG; any
    ''' other format hides them.
    ''' </summary>
    Private Sub cmbOutputFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutputFormat.SelectedIndexChanged
        If cmbOutputFormat.Text = "JPG" Then
            lblJPGQuality.Visible = True
            nudJPGQuality.Visible = True
        Else
            lblJPGQuality.Visible = False
            nudJPGQuality.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Searches the installed image encoders in order for an exact, case-sensitive MIME type match,
    ''' e.g. image/jpeg, and returns Nothing when no encoder matches.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

End Class
