' Keeps the main window's layout in step with its size and sets up the image preview to match,
' doing nothing while CanLoad is false. Each control is sized or placed as its container's size
' minus a fixed value from the *Diff fields, so margins stay constant as the window changes. Tab
' control 1 and the buttons along its bottom follow the window height. Tab control 2 and the
' preview panel follow both dimensions, the scrollbars follow tab control 2's right and bottom
' edges, and the full-screen button sits inside their corner. With the preview visible,
' PreviewMode 0 shows the image at full size with scrollbars for overflow, and 1 fits it inside
' the panel.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If CanLoad = True Then
            'On Resize gui enchangements
            TabControl1.Height = Me.Height - TabHDiff
            TabControl2.Height = TabControl1.Height
            TabControl2.Width = Me.Width - Tab2WDiff
            pnlPreview.Width = TabControl2.Width - PnlWDiff
            pnlPreview.Height = TabControl2.Height - PnlHDiff
            vsbar.Height = pnlPreview.Height
            hsbar.Width = pnlPreview.Width
            vsbar.Left = TabControl2.Width - VSBarLDiff
            hsbar.Top = TabControl2.Height - HSBarTDiff
            btnFullScreen.Left = vsbar.Left - btnFullScreen.Width
            btnFullScreen.Top = hsbar.Top - btnFullScreen.Height
            lvImages.Height = TabControl1.Height - LVHDiff
            btnAddImages.Top = TabControl1.Height - BtnTDiff
            btnRemove.Top = TabControl1.Height - BtnTDiff
            btnRemoveAll.Top = TabControl1.Height - BtnTDiff
            btnNext1.Top = TabControl1.Height - BtnTDiff
            Button4.Top = TabControl1.Height - BtnTDiff
            Button5.Top = TabControl1.Height - BtnTDiff
            btnStart.Top = TabControl1.Height - BtnTDiff
            If picPreview.Visible = True Then
                ' Both scrollbars are first reset to a disabled, zero-range state so an earlier
                ' layout's range never survives. Each is re-enabled below only if the image
                ' overflows the panel on that axis.
                If PreviewMode = 0 Then 'Unzoomed
                    vsbar.Maximum = 0
                    vsbar.LargeChange = 1
                    vsbar.SmallChange = 1
                    vsbar.Enabled = False
                    hsbar.Maximum = 0
                    hsbar.LargeChange = 1
                    hsbar.SmallChange = 1
                    hsbar.Enabled = False
                    picPreview.Width = PreviewImage.Width
                    picPreview.Height = PreviewImage.Height
                    picPreview.SizeMode = PictureBoxSizeMode.Normal

                    ' SelectedItems(0) is read directly, so an item in lvImages must be selected
                    ' whenever the preview is visible.
                    sbPnlImageName.Text = IO.Path.GetFileName(lvImages.SelectedItems(0).Text)
                    sbPnlImageDimensions.Text = picPreview.Image.Width.ToString + " x " + picPreview.Image.Height.ToString
                    If picPreview.Image.Height > pnlPreview.Height Then 'Preview image height > Panel
                        vsbar.Enabled = True
                        vsbar.Maximum = picPreview.Image.Height - pnlPreview.Height
                        vsbar.LargeChange = vsbar.Maximum / 10
                        vsbar.SmallChange = vsbar.Maximum / 20
                        ' For example, a 1000-pixel-high image in a 600-pixel panel gives Maximum
                        ' 400, LargeChange 40 and SmallChange 20. Raising Maximum to 440 lets the
                        ' value reach 401, since a scrollbar stops at Maximum - LargeChange + 1,
                        ' so the whole 400-pixel overflow can be scrolled.
                        vsbar.Maximum = vsbar.Maximum + vsbar.LargeChange
                    Else
                        vsbar.Maximum = 0
                        vsbar.LargeChange = 1
                        vsbar.SmallChange = 1
                        vsbar.Enabled = False
                    End If

                    If picPreview.Image.Width > pnlPreview.Width Then 'Preview image width > Panel
                        hsbar.Enabled = True
                        hsbar.Maximum = picPreview.Image.Width - pnlPreview.Width
                        hsbar.LargeChange = hsbar.Maximum / 10
                        hsbar.SmallChange = hsbar.Maximum / 20
                        hsbar.Maximum = hsbar.Maximum + hsbar.LargeChange
                    Else
                        hsbar.Maximum = 0
                        hsbar.LargeChange = 1
                        hsbar.SmallChange = 1
                        hsbar.Enabled = False
                    End If

                ElseIf PreviewMode = 1 Then 'Zoomed
                    vsbar.Maximum = 0
                    vsbar.LargeChange = 1
                    vsbar.SmallChange = 1
                    vsbar.Enabled = False
                    hsbar.Maximum = 0
                    hsbar.LargeChange = 1
                    hsbar.SmallChange = 1
                    hsbar.Enabled = False
                    If PreviewImage.Width > pnlPreview.Width Or PreviewImage.Height > pnlPreview.Height Then
                        ' The image is stretched into the smaller box, not cropped.
                        picPreview.SizeMode = PictureBoxSizeMode.StretchImage
                        ' Comparing aspect ratios picks the limiting side: a 1600x900 image in an
                        ' 800x600 panel has ratio about 1.78 against 1.33, so width is pinned to
                        ' 800 and height becomes 800*900/1600 = 450.
                        If PreviewImage.Width / PreviewImage.Height > pnlPreview.Width / pnlPreview.Height Then
                            picPreview.Width = pnlPreview.Width
                            picPreview.Height = ((picPreview.Width * PreviewImage.Height) / PreviewImage.Width)
                        Else
                            picPreview.Height = pnlPreview.Height
                            picPreview.Width = ((pnlPreview.Height * PreviewImage.Width) / PreviewImage.Height)
                        End If
                    Else
                        picPreview.Width = PreviewImage.Width
                        picPreview.Height = PreviewImage.Height
                        picPreview.SizeMode = PictureBoxSizeMode.Normal
                    End If
                End If
            End If
        End If
    End Sub

    Public Delegate Sub AddImagesDelegate(ByVal Images() As String)
End Class
