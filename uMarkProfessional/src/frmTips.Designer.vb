Partial Class frmTips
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnNextTip As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkStartup As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents VisualStyleProvider1 As Skybound.VisualStyles.VisualStyleProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTips))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnNextTip = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkStartup = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTip = New System.Windows.Forms.Label
        Me.VisualStyleProvider1 = New Skybound.VisualStyles.VisualStyleProvider
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-8, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(248, 64)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.PictureBox1, True)
        '
        'btnNextTip
        '
        Me.btnNextTip.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.btnNextTip.Location = New System.Drawing.Point(152, 216)
        Me.btnNextTip.Name = "btnNextTip"
        Me.btnNextTip.TabIndex = 1
        Me.btnNextTip.Text = "&Next Tip"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnNextTip, True)
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.btnOK.Location = New System.Drawing.Point(240, 216)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnOK, True)
        '
        'chkStartup
        '
        Me.chkStartup.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.chkStartup.Location = New System.Drawing.Point(8, 216)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.Size = New System.Drawing.Size(128, 24)
        Me.chkStartup.TabIndex = 0
        Me.chkStartup.Text = "&Show tips at startup"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkStartup, True)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTip)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 136)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.GroupBox1, True)
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.White
        Me.lblTip.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.Blue
        Me.lblTip.Location = New System.Drawing.Point(8, 16)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(288, 112)
        Me.lblTip.TabIndex = 1
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblTip, True)
        '
        'frmTips
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(322, 248)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkStartup)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnNextTip)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTips"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "uMark Professional"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
