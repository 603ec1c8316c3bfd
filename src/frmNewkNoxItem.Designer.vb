Partial Class frmNewkNoxItem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpNewkNoxItem As System.Windows.Forms.GroupBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpNewkNoxItem = New System.Windows.Forms.GroupBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.lblType = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpNewkNoxItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpNewkNoxItem
        '
        Me.grpNewkNoxItem.Controls.Add(Me.cboType)
        Me.grpNewkNoxItem.Controls.Add(Me.lblType)
        Me.grpNewkNoxItem.Controls.Add(Me.txtTitle)
        Me.grpNewkNoxItem.Controls.Add(Me.lblTitle)
        Me.grpNewkNoxItem.Location = New System.Drawing.Point(8, 8)
        Me.grpNewkNoxItem.Name = "grpNewkNoxItem"
        Me.grpNewkNoxItem.Size = New System.Drawing.Size(432, 96)
        Me.grpNewkNoxItem.TabIndex = 0
        Me.grpNewkNoxItem.TabStop = False
        Me.grpNewkNoxItem.Text = "kNox Item"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Location = New System.Drawing.Point(56, 56)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(360, 21)
        Me.cboType.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(16, 56)
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Type:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(56, 24)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(360, 20)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.Text = ""
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(16, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(64, 16)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title:"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(144, 120)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(232, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'frmNewkNoxItem
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(448, 151)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpNewkNoxItem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmNewkNoxItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New kNox Item"
        Me.grpNewkNoxItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
