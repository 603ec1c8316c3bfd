Partial Class frmkNoxConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabItemTypes As System.Windows.Forms.TabPage
    Friend WithEvents cboItemTypes As System.Windows.Forms.ComboBox
    Friend WithEvents btnTypeAdd As System.Windows.Forms.Button
    Friend WithEvents btnTypeRename As System.Windows.Forms.Button
    Friend WithEvents btnTypeDelete As System.Windows.Forms.Button
    Friend WithEvents grpItemTypes As System.Windows.Forms.GroupBox
    Friend WithEvents grpProperties As System.Windows.Forms.GroupBox
    Friend WithEvents btnPropertyDelete As System.Windows.Forms.Button
    Friend WithEvents btnPropertyEdit As System.Windows.Forms.Button
    Friend WithEvents btnPropertyAdd As System.Windows.Forms.Button
    Friend WithEvents lstTypeProperties As System.Windows.Forms.ListBox
    Friend WithEvents tabQuickAccess As System.Windows.Forms.TabPage
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents imgImages As System.Windows.Forms.ImageList
    Friend WithEvents grpkNoxItems As System.Windows.Forms.GroupBox
    Friend WithEvents cboDefaultType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultType As System.Windows.Forms.Label
    Friend WithEvents chkHidePasswordInTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkHidePassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinimiseOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents btnFileLocation As System.Windows.Forms.Button
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblFileLocation As System.Windows.Forms.Label
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents lstkNoxItems As System.Windows.Forms.ListBox
    Friend WithEvents grpQuickAccess As System.Windows.Forms.GroupBox
    Friend WithEvents lstQuickAccess As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmkNoxConfig))
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.cboDefaultType = New System.Windows.Forms.ComboBox
        Me.lblDefaultType = New System.Windows.Forms.Label
        Me.chkHidePasswordInTray = New System.Windows.Forms.CheckBox
        Me.chkHidePassword = New System.Windows.Forms.CheckBox
        Me.chkMinimiseOnStartup = New System.Windows.Forms.CheckBox
        Me.btnFileLocation = New System.Windows.Forms.Button
        Me.txtFileLocation = New System.Windows.Forms.TextBox
        Me.lblFileLocation = New System.Windows.Forms.Label
        Me.tabItemTypes = New System.Windows.Forms.TabPage
        Me.grpProperties = New System.Windows.Forms.GroupBox
        Me.btnDown = New System.Windows.Forms.Button
        Me.imgImages = New System.Windows.Forms.ImageList(Me.components)
        Me.btnPropertyDelete = New System.Windows.Forms.Button
        Me.btnPropertyEdit = New System.Windows.Forms.Button
        Me.btnPropertyAdd = New System.Windows.Forms.Button
        Me.lstTypeProperties = New System.Windows.Forms.ListBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.grpItemTypes = New System.Windows.Forms.GroupBox
        Me.btnTypeDelete = New System.Windows.Forms.Button
        Me.btnTypeRename = New System.Windows.Forms.Button
        Me.btnTypeAdd = New System.Windows.Forms.Button
        Me.cboItemTypes = New System.Windows.Forms.ComboBox
        Me.tabQuickAccess = New System.Windows.Forms.TabPage
        Me.grpQuickAccess = New System.Windows.Forms.GroupBox
        Me.lstQuickAccess = New System.Windows.Forms.ListBox
        Me.btnLeft = New System.Windows.Forms.Button
        Me.btnRight = New System.Windows.Forms.Button
        Me.grpkNoxItems = New System.Windows.Forms.GroupBox
        Me.lstkNoxItems = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tabOptions.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.tabItemTypes.SuspendLayout()
        Me.grpProperties.SuspendLayout()
        Me.grpItemTypes.SuspendLayout()
        Me.tabQuickAccess.SuspendLayout()
        Me.grpQuickAccess.SuspendLayout()
        Me.grpkNoxItems.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.TabGeneral)
        Me.tabOptions.Controls.Add(Me.tabItemTypes)
        Me.tabOptions.Controls.Add(Me.tabQuickAccess)
        Me.tabOptions.Location = New System.Drawing.Point(16, 16)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(512, 432)
        Me.tabOptions.TabIndex = 0
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.White
        Me.TabGeneral.Controls.Add(Me.cboDefaultType)
        Me.TabGeneral.Controls.Add(Me.lblDefaultType)
        Me.TabGeneral.Controls.Add(Me.chkHidePasswordInTray)
        Me.TabGeneral.Controls.Add(Me.chkHidePassword)
        Me.TabGeneral.Controls.Add(Me.chkMinimiseOnStartup)
        Me.TabGeneral.Controls.Add(Me.btnFileLocation)
        Me.TabGeneral.Controls.Add(Me.txtFileLocation)
        Me.TabGeneral.Controls.Add(Me.lblFileLocation)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Size = New System.Drawing.Size(504, 406)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        '
        'cboDefaultType
        '
        Me.cboDefaultType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultType.Location = New System.Drawing.Point(160, 56)
        Me.cboDefaultType.Name = "cboDefaultType"
        Me.cboDefaultType.Size = New System.Drawing.Size(280, 21)
        Me.cboDefaultType.TabIndex = 26
        '
        'lblDefaultType
        '
        Me.lblDefaultType.Location = New System.Drawing.Point(80, 56)
        Me.lblDefaultType.Name = "lblDefaultType"
        Me.lblDefaultType.TabIndex = 25
        Me.lblDefaultType.Text = "Default Type:"
        '
        'chkHidePasswordInTray
        '
        Me.chkHidePasswordInTray.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHidePasswordInTray.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHidePasswordInTray.Location = New System.Drawing.Point(16, 152)
        Me.chkHidePasswordInTray.Name = "chkHidePasswordInTray"
        Me.chkHidePasswordInTray.Size = New System.Drawing.Size(160, 24)
        Me.chkHidePasswordInTray.TabIndex = 24
        Me.chkHidePasswordInTray.Text = "Hide Password In Tray?"
        '
        'chkHidePassword
        '
        Me.chkHidePassword.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHidePassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHidePassword.Location = New System.Drawing.Point(56, 120)
        Me.chkHidePassword.Name = "chkHidePassword"
        Me.chkHidePassword.Size = New System.Drawing.Size(120, 24)
        Me.chkHidePassword.TabIndex = 23
        Me.chkHidePassword.Text = "Hide Password?"
        '
        'chkMinimiseOnStartup
        '
        Me.chkMinimiseOnStartup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMinimiseOnStartup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMinimiseOnStartup.Location = New System.Drawing.Point(32, 88)
        Me.chkMinimiseOnStartup.Name = "chkMinimiseOnStartup"
        Me.chkMinimiseOnStartup.Size = New System.Drawing.Size(144, 24)
        Me.chkMinimiseOnStartup.TabIndex = 22
        Me.chkMinimiseOnStartup.Text = "Minimise On Startup?"
        '
        'btnFileLocation
        '
        Me.btnFileLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFileLocation.Location = New System.Drawing.Point(448, 24)
        Me.btnFileLocation.Name = "btnFileLocation"
        Me.btnFileLocation.Size = New System.Drawing.Size(24, 24)
        Me.btnFileLocation.TabIndex = 21
        Me.btnFileLocation.Text = "..."
        '
        'txtFileLocation
        '
        Me.txtFileLocation.Enabled = False
        Me.txtFileLocation.Location = New System.Drawing.Point(160, 24)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.Size = New System.Drawing.Size(280, 20)
        Me.txtFileLocation.TabIndex = 20
        Me.txtFileLocation.Text = ""
        '
        'lblFileLocation
        '
        Me.lblFileLocation.Location = New System.Drawing.Point(80, 24)
        Me.lblFileLocation.Name = "lblFileLocation"
        Me.lblFileLocation.TabIndex = 19
        Me.lblFileLocation.Text = "File Location:"
        '
        'tabItemTypes
        '
        Me.tabItemTypes.BackColor = System.Drawing.Color.White
        Me.tabItemTypes.Controls.Add(Me.grpProperties)
        Me.tabItemTypes.Controls.Add(Me.grpItemTypes)
        Me.tabItemTypes.Location = New System.Drawing.Point(4, 22)
        Me.tabItemTypes.Name = "tabItemTypes"
        Me.tabItemTypes.Size = New System.Drawing.Size(504, 406)
        Me.tabItemTypes.TabIndex = 1
        Me.tabItemTypes.Text = "Item Types"
        '
        'grpProperties
        '
        Me.grpProperties.Controls.Add(Me.btnDown)
        Me.grpProperties.Controls.Add(Me.btnPropertyDelete)
        Me.grpProperties.Controls.Add(Me.btnPropertyEdit)
        Me.grpProperties.Controls.Add(Me.btnPropertyAdd)
        Me.grpProperties.Controls.Add(Me.lstTypeProperties)
        Me.grpProperties.Controls.Add(Me.btnUp)
        Me.grpProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpProperties.Location = New System.Drawing.Point(16, 104)
        Me.grpProperties.Name = "grpProperties"
        Me.grpProperties.Size = New System.Drawing.Size(464, 288)
        Me.grpProperties.TabIndex = 8
        Me.grpProperties.TabStop = False
        Me.grpProperties.Text = "Properties"
        '
        'btnDown
        '
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.ImageIndex = 1
        Me.btnDown.ImageList = Me.imgImages
        Me.btnDown.Location = New System.Drawing.Point(424, 120)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(24, 40)
        Me.btnDown.TabIndex = 11
        '
        'imgImages
        '
        Me.imgImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgImages.ImageStream = CType(resources.GetObject("imgImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ' The button art is missing: four blank placeholders keep ImageIndex 0 to 3 valid.
        Me.imgImages.Images.AddStrip(New System.Drawing.Bitmap(64, 16))
        Me.imgImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnPropertyDelete
        '
        Me.btnPropertyDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPropertyDelete.Location = New System.Drawing.Point(288, 248)
        Me.btnPropertyDelete.Name = "btnPropertyDelete"
        Me.btnPropertyDelete.TabIndex = 9
        Me.btnPropertyDelete.Text = "Delete"
        '
        'btnPropertyEdit
        '
        Me.btnPropertyEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPropertyEdit.Location = New System.Drawing.Point(200, 248)
        Me.btnPropertyEdit.Name = "btnPropertyEdit"
        Me.btnPropertyEdit.TabIndex = 8
        Me.btnPropertyEdit.Text = "Edit"
        '
        'btnPropertyAdd
        '
        Me.btnPropertyAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPropertyAdd.Location = New System.Drawing.Point(112, 248)
        Me.btnPropertyAdd.Name = "btnPropertyAdd"
        Me.btnPropertyAdd.TabIndex = 7
        Me.btnPropertyAdd.Text = "Add"
        '
        'lstTypeProperties
        '
        Me.lstTypeProperties.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstTypeProperties.DisplayMember = "DisplayMember"
        Me.lstTypeProperties.Location = New System.Drawing.Point(16, 24)
        Me.lstTypeProperties.Name = "lstTypeProperties"
        Me.lstTypeProperties.Size = New System.Drawing.Size(400, 208)
        Me.lstTypeProperties.TabIndex = 0
        '
        'btnUp
        '
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.ImageIndex = 0
        Me.btnUp.ImageList = Me.imgImages
        Me.btnUp.Location = New System.Drawing.Point(424, 72)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(24, 40)
        Me.btnUp.TabIndex = 10
        '
        'grpItemTypes
        '
        Me.grpItemTypes.Controls.Add(Me.btnTypeDelete)
        Me.grpItemTypes.Controls.Add(Me.btnTypeRename)
        Me.grpItemTypes.Controls.Add(Me.btnTypeAdd)
        Me.grpItemTypes.Controls.Add(Me.cboItemTypes)
        Me.grpItemTypes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpItemTypes.Location = New System.Drawing.Point(16, 8)
        Me.grpItemTypes.Name = "grpItemTypes"
        Me.grpItemTypes.Size = New System.Drawing.Size(464, 88)
        Me.grpItemTypes.TabIndex = 7
        Me.grpItemTypes.TabStop = False
        Me.grpItemTypes.Text = "Item Types"
        '
        'btnTypeDelete
        '
        Me.btnTypeDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTypeDelete.Location = New System.Drawing.Point(288, 56)
        Me.btnTypeDelete.Name = "btnTypeDelete"
        Me.btnTypeDelete.TabIndex = 6
        Me.btnTypeDelete.Text = "Delete"
        '
        'btnTypeRename
        '
        Me.btnTypeRename.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTypeRename.Location = New System.Drawing.Point(200, 56)
        Me.btnTypeRename.Name = "btnTypeRename"
        Me.btnTypeRename.TabIndex = 5
        Me.btnTypeRename.Text = "Rename"
        '
        'btnTypeAdd
        '
        Me.btnTypeAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTypeAdd.Location = New System.Drawing.Point(112, 56)
        Me.btnTypeAdd.Name = "btnTypeAdd"
        Me.btnTypeAdd.TabIndex = 4
        Me.btnTypeAdd.Text = "Add"
        '
        'cboItemTypes
        '
        Me.cboItemTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemTypes.Location = New System.Drawing.Point(16, 24)
        Me.cboItemTypes.Name = "cboItemTypes"
        Me.cboItemTypes.Size = New System.Drawing.Size(432, 21)
        Me.cboItemTypes.TabIndex = 0
        '
        'tabQuickAccess
        '
        Me.tabQuickAccess.BackColor = System.Drawing.Color.White
        Me.tabQuickAccess.Controls.Add(Me.grpQuickAccess)
        Me.tabQuickAccess.Controls.Add(Me.btnLeft)
        Me.tabQuickAccess.Controls.Add(Me.btnRight)
        Me.tabQuickAccess.Controls.Add(Me.grpkNoxItems)
        Me.tabQuickAccess.Location = New System.Drawing.Point(4, 22)
        Me.tabQuickAccess.Name = "tabQuickAccess"
        Me.tabQuickAccess.Size = New System.Drawing.Size(504, 406)
        Me.tabQuickAccess.TabIndex = 2
        Me.tabQuickAccess.Text = "Quick Access"
        '
        'grpQuickAccess
        '
        Me.grpQuickAccess.Controls.Add(Me.lstQuickAccess)
        Me.grpQuickAccess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpQuickAccess.Location = New System.Drawing.Point(280, 8)
        Me.grpQuickAccess.Name = "grpQuickAccess"
        Me.grpQuickAccess.Size = New System.Drawing.Size(208, 384)
        Me.grpQuickAccess.TabIndex = 10
        Me.grpQuickAccess.TabStop = False
        Me.grpQuickAccess.Text = "Quick Access"
        '
        'lstQuickAccess
        '
        Me.lstQuickAccess.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstQuickAccess.DisplayMember = "Title"
        Me.lstQuickAccess.Location = New System.Drawing.Point(16, 24)
        Me.lstQuickAccess.Name = "lstQuickAccess"
        Me.lstQuickAccess.Size = New System.Drawing.Size(176, 351)
        Me.lstQuickAccess.TabIndex = 8
        '
        'btnLeft
        '
        Me.btnLeft.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLeft.ImageIndex = 2
        Me.btnLeft.ImageList = Me.imgImages
        Me.btnLeft.Location = New System.Drawing.Point(232, 152)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(32, 24)
        Me.btnLeft.TabIndex = 9
        Me.btnLeft.Text = "<"
        '
        'btnRight
        '
        Me.btnRight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRight.ImageIndex = 3
        Me.btnRight.Location = New System.Drawing.Point(232, 120)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(32, 23)
        Me.btnRight.TabIndex = 8
        Me.btnRight.Text = ">"
        '
        'grpkNoxItems
        '
        Me.grpkNoxItems.Controls.Add(Me.lstkNoxItems)
        Me.grpkNoxItems.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpkNoxItems.Location = New System.Drawing.Point(16, 8)
        Me.grpkNoxItems.Name = "grpkNoxItems"
        Me.grpkNoxItems.Size = New System.Drawing.Size(208, 384)
        Me.grpkNoxItems.TabIndex = 0
        Me.grpkNoxItems.TabStop = False
        Me.grpkNoxItems.Text = "kNox Items"
        '
        'lstkNoxItems
        '
        Me.lstkNoxItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstkNoxItems.DisplayMember = "Title"
        Me.lstkNoxItems.Location = New System.Drawing.Point(16, 24)
        Me.lstkNoxItems.Name = "lstkNoxItems"
        Me.lstkNoxItems.Size = New System.Drawing.Size(176, 351)
        Me.lstkNoxItems.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(352, 464)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(440, 464)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmkNoxConfig
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(536, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmkNoxConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.tabOptions.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.tabItemTypes.ResumeLayout(False)
        Me.grpProperties.ResumeLayout(False)
        Me.grpItemTypes.ResumeLayout(False)
        Me.tabQuickAccess.ResumeLayout(False)
        Me.grpQuickAccess.ResumeLayout(False)
        Me.grpkNoxItems.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
