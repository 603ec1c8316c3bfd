Partial Class frmAbout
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents grpAboutkNox As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblTalteVik As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCheckVersion As System.Windows.Forms.Button
    Friend WithEvents picPayPal As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.grpAboutkNox = New System.Windows.Forms.GroupBox
        Me.lblTalteVik = New System.Windows.Forms.LinkLabel
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblBuild = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCheckVersion = New System.Windows.Forms.Button
        Me.picPayPal = New System.Windows.Forms.PictureBox
        Me.grpAboutkNox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAboutkNox
        '
        Me.grpAboutkNox.Controls.Add(Me.picPayPal)
        Me.grpAboutkNox.Controls.Add(Me.lblTalteVik)
        Me.grpAboutkNox.Controls.Add(Me.lblCopyright)
        Me.grpAboutkNox.Controls.Add(Me.lblBuild)
        Me.grpAboutkNox.Controls.Add(Me.Panel1)
        Me.grpAboutkNox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpAboutkNox.Location = New System.Drawing.Point(8, 8)
        Me.grpAboutkNox.Name = "grpAboutkNox"
        Me.grpAboutkNox.Size = New System.Drawing.Size(400, 336)
        Me.grpAboutkNox.TabIndex = 0
        Me.grpAboutkNox.TabStop = False
        Me.grpAboutkNox.Text = "About kNox"
        '
        'lblTalteVik
        '
        Me.lblTalteVik.Location = New System.Drawing.Point(32, 304)
        Me.lblTalteVik.Name = "lblTalteVik"
        Me.lblTalteVik.Size = New System.Drawing.Size(312, 23)
        Me.lblTalteVik.TabIndex = 3
        Me.lblTalteVik.TabStop = True
        Me.lblTalteVik.Text = "Brightwave Labs"
        Me.lblTalteVik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(40, 192)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(304, 64)
        Me.lblCopyright.TabIndex = 2
        '
        'lblBuild
        '
        Me.lblBuild.Location = New System.Drawing.Point(56, 160)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(280, 24)
        Me.lblBuild.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(24, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 144)
        Me.Panel1.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(88, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(183, 131)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(112, 352)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCheckVersion
        '
        Me.btnCheckVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCheckVersion.Location = New System.Drawing.Point(200, 352)
        Me.btnCheckVersion.Name = "btnCheckVersion"
        Me.btnCheckVersion.Size = New System.Drawing.Size(144, 23)
        Me.btnCheckVersion.TabIndex = 3
        Me.btnCheckVersion.Text = "Check for New Version"
        '
        'picPayPal
        '
        Me.picPayPal.Image = CType(resources.GetObject("picPayPal.Image"), System.Drawing.Image)
        Me.picPayPal.Location = New System.Drawing.Point(152, 264)
        Me.picPayPal.Name = "picPayPal"
        Me.picPayPal.Size = New System.Drawing.Size(80, 32)
        Me.picPayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPayPal.TabIndex = 5
        Me.picPayPal.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(418, 383)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCheckVersion)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpAboutkNox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.grpAboutkNox.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
