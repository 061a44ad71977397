Imports System.Drawing.Imaging
Imports System.IO

Public Class SettingsTests
    ''' <summary>
    ''' Choose returns False for any other form, so Answering keeps waiting for the load dialog. It
    ''' then picks the named entry and presses Load.
    ''' </summary>
    Private Shared Function Choose(ByVal name As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim dialog As frmLoadSetings = TryCast(f, frmLoadSetings)
                   If dialog Is Nothing Then Return False
                   dialog.lbSettings.SelectedItem = name
                   dialog.btnLoad.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub SavedTextSettingsLoadBackAndABlankNameWritesNothing()
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "a.png", 60, 40, ImageFormat.Png))
        ' Cleared so that saving goes straight to the name box, which the single Type answer
        ' expects.
        LoadedTextSettings = ""
        ' The newline and the ampersand check that such text survives the settings file unchanged.
        window.txtText.Text = "First line" & vbNewLine & "Tom & Jerry"
        TextFont = New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold Or FontStyle.Underline)
        window.lblTextColor.BackColor = Color.Red
        window.lblShadowColor.BackColor = Color.Blue
        window.trkBarTextOpacity.Value = 70
        window.nudRotateDegree.Value = 45
        window.rbCustom.Checked = True
        window.txtTextX.Text = "12"
        window.txtTextY.Text = "34"
        window.chkHTiling.Checked = True
        window.txtHSpacing.Text = "25"
        Answering(Sub() window.MenuItem31.PerformClick(), Type("Text round trip"))

        ' Every field is changed to another value, and the status panel is blanked, so the load
        ' has to restore each one.
        window.txtText.Text = "changed"
        TextFont = New Font(FontFamily.GenericSerif, 8, FontStyle.Italic)
        window.lblTextColor.BackColor = Color.White
        window.lblShadowColor.BackColor = Color.Black
        window.trkBarTextOpacity.Value = 10
        window.nudRotateDegree.Value = 0
        window.chkHTiling.Checked = False
        window.rbPreset.Checked = True
        window.txtTextX.Text = "0"
        window.txtHSpacing.Text = "5"
        window.sbPnlTextSettingName.Text = ""
        Answering(Sub() window.MenuItem32.PerformClick(), Choose("Text round trip"))

        Assert.Equal("First line" & vbNewLine & "Tom & Jerry", window.txtText.Text)
        Assert.Equal(FontFamily.GenericSansSerif.Name, TextFont.Name)
        Assert.Equal(14, TextFont.Size)
        Assert.Equal(FontStyle.Bold Or FontStyle.Underline, TextFont.Style)
        Assert.Equal(Color.Red.ToArgb, window.lblTextColor.BackColor.ToArgb)
        Assert.Equal(Color.Blue.ToArgb, window.lblShadowColor.BackColor.ToArgb)
        Assert.Equal(70, window.trkBarTextOpacity.Value)
        Assert.Equal(45D, window.nudRotateDegree.Value)
        Assert.True(window.rbCustom.Checked)
        Assert.Equal("12", window.txtTextX.Text)
        Assert.Equal("34", window.txtTextY.Text)
        Assert.True(window.chkHTiling.Checked)
        Assert.Equal("25", window.txtHSpacing.Text)
        Assert.Equal("Text round trip", window.sbPnlTextSettingName.Text)

        ' Delete keeps the dialog open on the list without the deleted setting.
        Dim deleted As Boolean
        ' The first offer deletes the entry and returns False, so the same dialog stays the newest
        ' form. The next tick then checks its list and cancels.
        Answering(Sub() window.MenuItem32.PerformClick(),
                  Function(f)
                      Dim dialog As frmLoadSetings = TryCast(f, frmLoadSetings)
                      If dialog Is Nothing Then Return False
                      If Not deleted Then
                          dialog.lbSettings.SelectedItem = "Text round trip"
                          dialog.Button1.PerformClick()
                          deleted = True
                          Return False
                      End If
                      Assert.DoesNotContain("Text round trip", dialog.lbSettings.Items.Cast(Of String)())
                      dialog.btnCancel.PerformClick()
                      Return True
                  End Function)
        ' A text setting is stored as "<name>.ust" in Settings\Text beside the program, the folder
        ' the uninstaller empties.
        Assert.False(File.Exists(Application.StartupPath & "/Settings/Text/Text round trip.ust"))

        Dim saved As Integer = Directory.GetFiles(Application.StartupPath & "/Settings/Text").Length
        ' After a load, saving first shows a message. Answering No leads to the name box, where a
        ' name of only spaces must write no file.
        Answering(Sub() window.MenuItem31.PerformClick(), Reply(DialogResult.No), Type("   "))
        Assert.Equal(saved, Directory.GetFiles(Application.StartupPath & "/Settings/Text").Length)
        window.Close()
    End Sub

    <Fact>
    Public Sub SavedLogoSettingsLoadBack()
        Dim folder As String = NewFolder()
        Dim window As frmMain = OpenWindow(Picture(folder, "a.png", 60, 40, ImageFormat.Png))
        ' The logo file name holds an ampersand, so the path is checked to come back exactly.
        Dim logo As String = Picture(folder, "Tom & Jerry.bmp", 10, 10, ImageFormat.Bmp)
        LoadedLogoSettings = ""
        window.txtLogoPath.Text = logo
        window.tbLogoOpacity.Value = 80
        window.chkTransColor.Checked = True
        window.lblTransColor.BackColor = Color.Lime
        window.nudLogoRotateDegree.Value = 90
        window.rbCustomLogo.Checked = True
        window.txtLogoX.Text = "7"
        window.txtLogoY.Text = "9"
        window.chkLogoVTiling.Checked = True
        ' The vertical spacing box is enabled only while vertical tiling is on, as the later False
        ' check confirms.
        Assert.True(window.txtLogoVSpacing.Enabled)
        window.txtLogoVSpacing.Text = "15"
        Answering(Sub() window.MenuItem34.PerformClick(), Type("Logo round trip"))

        window.txtLogoPath.Text = ""
        window.tbLogoOpacity.Value = 20
        window.chkTransColor.Checked = False
        window.lblTransColor.BackColor = Color.White
        window.nudLogoRotateDegree.Value = 0
        window.chkLogoVTiling.Checked = False
        Assert.False(window.txtLogoVSpacing.Enabled)
        window.rbPresetLogo.Checked = True
        window.txtLogoX.Text = "0"
        window.txtLogoVSpacing.Text = "10"
        ' The status panel is blanked so the load must set it to the loaded name.
        window.sbPnlLogoSettingName.Text = ""
        Answering(Sub() window.MenuItem35.PerformClick(), Choose("Logo round trip"))

        Assert.Equal(logo, window.txtLogoPath.Text)
        Assert.Equal(80, window.tbLogoOpacity.Value)
        Assert.True(window.chkTransColor.Checked)
        Assert.Equal(Color.Lime.ToArgb, window.lblTransColor.BackColor.ToArgb)
        Assert.Equal(90D, window.nudLogoRotateDegree.Value)
        Assert.True(window.rbCustomLogo.Checked)
        Assert.Equal("7", window.txtLogoX.Text)
        Assert.Equal("9", window.txtLogoY.Text)
        Assert.True(window.chkLogoVTiling.Checked)
        Assert.Equal("15", window.txtLogoVSpacing.Text)
        Assert.Equal("Logo round trip", window.sbPnlLogoSettingName.Text)
        window.Close()
    End Sub
End Class
