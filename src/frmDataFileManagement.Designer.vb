Partial Class frmDataFileManagement
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblDataFile As System.Windows.Forms.Label
    Friend WithEvents btnOverwrite As System.Windows.Forms.Button
    Friend WithEvents btnUseNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDataFile = New System.Windows.Forms.Label
        Me.btnOverwrite = New System.Windows.Forms.Button
        Me.btnUseNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblDataFile
        '
        Me.lblDataFile.Location = New System.Drawing.Point(16, 8)
        Me.lblDataFile.Name = "lblDataFile"
        Me.lblDataFile.Size = New System.Drawing.Size(368, 112)
        Me.lblDataFile.TabIndex = 0
        '
        'btnOverwrite
        '
        Me.btnOverwrite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOverwrite.Location = New System.Drawing.Point(72, 136)
        Me.btnOverwrite.Name = "btnOverwrite"
        Me.btnOverwrite.TabIndex = 1
        Me.btnOverwrite.Text = "Overwrite"
        '
        'btnUseNew
        '
        Me.btnUseNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUseNew.Location = New System.Drawing.Point(160, 136)
        Me.btnUseNew.Name = "btnUseNew"
        Me.btnUseNew.TabIndex = 2
        Me.btnUseNew.Text = "Use Existing"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(248, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'frmDataFileManagement
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(394, 173)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUseNew)
        Me.Controls.Add(Me.btnOverwrite)
        Me.Controls.Add(Me.lblDataFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDataFileManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data File Management"
        Me.ResumeLayout(False)

    End Sub

End Class
