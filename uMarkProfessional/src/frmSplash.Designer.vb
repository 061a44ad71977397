Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnBuyNow As System.Windows.Forms.Button
    Friend WithEvents btnContinueExit As System.Windows.Forms.Button
    Friend WithEvents lblEvalDays As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents VisualStyleProvider1 As Skybound.VisualStyles.VisualStyleProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.btnBuyNow = New System.Windows.Forms.Button
        Me.btnContinueExit = New System.Windows.Forms.Button
        Me.lblEvalDays = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.VisualStyleProvider1 = New Skybound.VisualStyles.VisualStyleProvider
        Me.SuspendLayout()
        '
        'btnBuyNow
        '
        Me.btnBuyNow.Location = New System.Drawing.Point(224, 264)
        Me.btnBuyNow.Name = "btnBuyNow"
        Me.btnBuyNow.Size = New System.Drawing.Size(104, 24)
        Me.btnBuyNow.TabIndex = 2
        Me.btnBuyNow.Text = "Buy Now"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnBuyNow, True)
        '
        'btnContinueExit
        '
        Me.btnContinueExit.Location = New System.Drawing.Point(368, 264)
        Me.btnContinueExit.Name = "btnContinueExit"
        Me.btnContinueExit.Size = New System.Drawing.Size(104, 23)
        Me.btnContinueExit.TabIndex = 3
        Me.btnContinueExit.Text = "Continue Trial"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnContinueExit, True)
        '
        'lblEvalDays
        '
        Me.lblEvalDays.Location = New System.Drawing.Point(216, 200)
        Me.lblEvalDays.Name = "lblEvalDays"
        Me.lblEvalDays.Size = New System.Drawing.Size(280, 23)
        Me.lblEvalDays.TabIndex = 5
        Me.lblEvalDays.Text = "You are on day 4 of your evaluation period"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblEvalDays, True)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(216, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 80)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "This is a trial version. You can use this software for free for a period of 15 da" & _
            "ys. If you intend to use the application after the evaluation period has expired" & _
            " you must purchase a valid license from Landaren Technologies Private Limited."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label1, True)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(208, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(278, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.PictureBox1, True)
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(500, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblEvalDays)
        Me.Controls.Add(Me.btnContinueExit)
        Me.Controls.Add(Me.btnBuyNow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
End Class
