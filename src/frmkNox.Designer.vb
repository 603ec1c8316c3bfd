Partial Class frmkNox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInstall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents lblPasswordExpiry As System.Windows.Forms.Label
    Friend WithEvents dtpPasswordExpiry As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomProperties As System.Windows.Forms.Label
    Friend WithEvents lstCustomProperties As System.Windows.Forms.ListBox
    Friend WithEvents btnCustomAdd As System.Windows.Forms.Button
    Friend WithEvents btnCustomEdit As System.Windows.Forms.Button
    Friend WithEvents sbrkNox As System.Windows.Forms.StatusBar
    Friend WithEvents errkNox As System.Windows.Forms.ErrorProvider
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNewItem = New System.Windows.Forms.MenuItem
        Me.mnuDeleteItem = New System.Windows.Forms.MenuItem
        Me.mnuSeparator1 = New System.Windows.Forms.MenuItem
        Me.mnuInstall = New System.Windows.Forms.MenuItem
        Me.mnuSeparator2 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.lblPasswordExpiry = New System.Windows.Forms.Label
        Me.dtpPasswordExpiry = New System.Windows.Forms.DateTimePicker
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.lblCustomProperties = New System.Windows.Forms.Label
        Me.lstCustomProperties = New System.Windows.Forms.ListBox
        Me.btnCustomAdd = New System.Windows.Forms.Button
        Me.btnCustomEdit = New System.Windows.Forms.Button
        Me.sbrkNox = New System.Windows.Forms.StatusBar
        Me.errkNox = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewItem, Me.mnuDeleteItem, Me.mnuSeparator1, Me.mnuInstall, Me.mnuSeparator2, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNewItem
        '
        Me.mnuNewItem.Index = 0
        Me.mnuNewItem.Text = "&New Item"
        '
        'mnuDeleteItem
        '
        Me.mnuDeleteItem.Index = 1
        Me.mnuDeleteItem.Text = "&Delete Item"
        '
        'mnuSeparator1
        '
        Me.mnuSeparator1.Index = 2
        Me.mnuSeparator1.Text = "-"
        '
        'mnuInstall
        '
        Me.mnuInstall.Index = 3
        Me.mnuInstall.Text = "&Install kNox"
        '
        'mnuSeparator2
        '
        Me.mnuSeparator2.Index = 4
        Me.mnuSeparator2.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 5
        Me.mnuExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 1
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 0
        Me.mnuOptions.Text = "&Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 0
        Me.mnuAbout.Text = "&About"
        '
        'lstItems
        '
        Me.lstItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstItems.DisplayMember = "Title"
        Me.lstItems.IntegralHeight = False
        Me.lstItems.Location = New System.Drawing.Point(8, 8)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(184, 420)
        Me.lstItems.TabIndex = 0
        '
        'pnlProperties
        '
        Me.pnlProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProperties.Location = New System.Drawing.Point(200, 8)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(432, 180)
        Me.pnlProperties.TabIndex = 1
        '
        'lblPasswordExpiry
        '
        Me.lblPasswordExpiry.Location = New System.Drawing.Point(200, 198)
        Me.lblPasswordExpiry.Name = "lblPasswordExpiry"
        Me.lblPasswordExpiry.Size = New System.Drawing.Size(96, 20)
        Me.lblPasswordExpiry.TabIndex = 2
        Me.lblPasswordExpiry.Text = "Password Expiry:"
        '
        'dtpPasswordExpiry
        '
        Me.dtpPasswordExpiry.Location = New System.Drawing.Point(304, 196)
        Me.dtpPasswordExpiry.Name = "dtpPasswordExpiry"
        Me.dtpPasswordExpiry.ShowCheckBox = True
        Me.dtpPasswordExpiry.Size = New System.Drawing.Size(200, 20)
        Me.dtpPasswordExpiry.TabIndex = 3
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(200, 224)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(96, 16)
        Me.lblNotes.TabIndex = 4
        Me.lblNotes.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(200, 240)
        Me.txtNotes.MaxLength = 250
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(432, 80)
        Me.txtNotes.TabIndex = 5
        Me.txtNotes.Text = ""
        '
        'lblCustomProperties
        '
        Me.lblCustomProperties.Location = New System.Drawing.Point(200, 328)
        Me.lblCustomProperties.Name = "lblCustomProperties"
        Me.lblCustomProperties.Size = New System.Drawing.Size(120, 16)
        Me.lblCustomProperties.TabIndex = 6
        Me.lblCustomProperties.Text = "Custom Properties:"
        '
        'lstCustomProperties
        '
        Me.lstCustomProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCustomProperties.DisplayMember = "DisplayMember"
        Me.lstCustomProperties.IntegralHeight = False
        Me.lstCustomProperties.Location = New System.Drawing.Point(200, 344)
        Me.lstCustomProperties.Name = "lstCustomProperties"
        Me.lstCustomProperties.Size = New System.Drawing.Size(344, 84)
        Me.lstCustomProperties.TabIndex = 7
        '
        'btnCustomAdd
        '
        Me.btnCustomAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustomAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCustomAdd.Location = New System.Drawing.Point(552, 344)
        Me.btnCustomAdd.Name = "btnCustomAdd"
        Me.btnCustomAdd.TabIndex = 8
        Me.btnCustomAdd.Text = "Add"
        '
        'btnCustomEdit
        '
        Me.btnCustomEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustomEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCustomEdit.Location = New System.Drawing.Point(552, 376)
        Me.btnCustomEdit.Name = "btnCustomEdit"
        Me.btnCustomEdit.TabIndex = 9
        Me.btnCustomEdit.Text = "Edit"
        '
        'sbrkNox
        '
        Me.sbrkNox.Location = New System.Drawing.Point(0, 436)
        Me.sbrkNox.Name = "sbrkNox"
        Me.sbrkNox.Size = New System.Drawing.Size(640, 22)
        Me.sbrkNox.TabIndex = 10
        '
        'frmkNox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 458)
        Me.Controls.Add(Me.btnCustomEdit)
        Me.Controls.Add(Me.btnCustomAdd)
        Me.Controls.Add(Me.lstCustomProperties)
        Me.Controls.Add(Me.lblCustomProperties)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.dtpPasswordExpiry)
        Me.Controls.Add(Me.lblPasswordExpiry)
        Me.Controls.Add(Me.pnlProperties)
        Me.Controls.Add(Me.lstItems)
        Me.Controls.Add(Me.sbrkNox)
        Me.Icon = New System.Drawing.Icon(GetType(kNox), "kNox.ico")
        Me.Menu = Me.mnuMain
        Me.Name = "frmkNox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "kNox"
        Me.ResumeLayout(False)

    End Sub

End Class
