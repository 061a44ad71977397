' Shows one image on a form the size of the primary screen, with a close button in its top-right
' corner. Instance hands out one shared form. Load then fits whatever image PictureBox1 already
' holds: an image larger than the screen is scaled down keeping its aspect ratio, a smaller one
' keeps its native size, and either way it is centred. Because fitting happens only in Load, the
' image must be assigned before the form is first shown.
Partial Public Class frmFullscreen
    Inherits System.Windows.Forms.Form

    Private Shared _Instance As frmFullscreen
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmFullscreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChecknExit()
        Me.Width = Screen.PrimaryScreen.Bounds.Width
        Me.Height = Screen.PrimaryScreen.Bounds.Height
        If Not PictureBox1.Image Is Nothing Then
            If PictureBox1.Image.Width > Screen.PrimaryScreen.Bounds.Width Or PictureBox1.Image.Height > Screen.PrimaryScreen.Bounds.Height Then
                ' Comparing width/height ratios picks the limiting side: a 3000x1500 image on a
                ' 1920x1080 screen has ratio 2 against about 1.78, so width is pinned to 1920 and
                ' height becomes 1920*1500/3000 = 960.
                If PictureBox1.Image.Width / PictureBox1.Image.Height > Screen.PrimaryScreen.Bounds.Width / Screen.PrimaryScreen.Bounds.Height Then
                    PictureBox1.Width = Screen.PrimaryScreen.Bounds.Width
                    PictureBox1.Height = ((PictureBox1.Width * PictureBox1.Image.Height) / PictureBox1.Image.Width)
                Else
                    PictureBox1.Height = Screen.PrimaryScreen.Bounds.Height
                    PictureBox1.Width = ((PictureBox1.Height * PictureBox1.Image.Width) / PictureBox1.Image.Height)
                End If
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            Else
                PictureBox1.Width = PictureBox1.Image.Width
                PictureBox1.Height = PictureBox1.Image.Height
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            End If
            ' Centring uses half the leftover space; in that example Left is 0 and Top is
            ' (1080-960)/2 = 60.
            PictureBox1.Left = ((Me.Width - PictureBox1.Width) / 2)
            PictureBox1.Top = ((Me.Height - PictureBox1.Height) / 2)
        End If
        btnClose.Left = Me.Width - btnClose.Width
        btnClose.Top = 0
    End Sub

    Public Shared ReadOnly Property Instance() As frmFullscreen
        Get
            ' Closing a form shown with Show disposes it, so a disposed instance is replaced
            ' rather than returned.
            If _Instance Is Nothing Then
                _Instance = New frmFullscreen()
            ElseIf _Instance.IsDisposed Then
                _Instance = New frmFullscreen()
            End If

            Return _Instance
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
