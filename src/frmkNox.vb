''' <summary>
''' Main window: the items by title, and the fields, notes, expiry and custom properties of the
''' chosen one, which also becomes the tray's current item. Closing only hides it; the program
''' ends at Exit.
''' </summary>
Public Class frmkNox
    Private _config As kNoxConfig
    Private _kNox As kNox
    Private WithEvents _notify As kNoxNotify
    ' The shown item; Nothing while ShowItem fills the controls, so their change events write
    ' nothing back.
    Private _item As kNoxItem

    Public Sub New(ByVal config As kNoxConfig, ByVal kNox As kNox, ByVal notify As kNoxNotify, ByVal fileName As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _config = config
        _kNox = kNox
        _notify = notify
        ShowItems(_notify.CurrentItem)
    End Sub

    ''' <summary>
    ''' Fills the list from kNox.Items, which is kept sorted, and selects the given item.
    ''' </summary>
    Private Sub ShowItems(ByVal selected As kNoxItem)
        lstItems.Items.Clear()
        lstItems.Items.AddRange(_kNox.Items.ToArray)
        lstItems.SelectedItem = selected
    End Sub

    Private Sub lstItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        If lstItems.SelectedItem Is Nothing Then Exit Sub
        ShowItem(lstItems.SelectedItem)
        UpdateTray()
    End Sub

    Private Sub ShowItem(ByVal item As kNoxItem)
        _item = Nothing

        pnlProperties.Controls.Clear()
        item.Properties.Sort(New RevkNoxItemTypePropertySorter)
        ' Panels docked to the top stack the last added uppermost, so they are added from the
        ' highest sort order down.
        For index As Integer = item.Properties.Count - 1 To 0 Step -1
            Dim panel As New kNoxPropertyPanel(item.Properties(index), _config.HidePassword, errkNox)
            AddHandler panel.LeaveProperty, AddressOf LeaveProperty
            AddHandler panel.EnterProperty, AddressOf EnterProperty
            pnlProperties.Controls.Add(panel)
        Next

        txtNotes.Text = item.Notes
        ' An expiry never set holds DateTime.MinValue, which lies before the picker's range.
        dtpPasswordExpiry.Checked = item.PasswordExpiry >= DateTimePicker.MinimumDateTime
        If dtpPasswordExpiry.Checked Then dtpPasswordExpiry.Value = item.PasswordExpiry

        _item = item
        ShowCustomProperties()
    End Sub

    Private Sub ShowCustomProperties()
        lstCustomProperties.Items.Clear()
        lstCustomProperties.Items.AddRange(_item.CustomProperties.ToArray)
    End Sub

    Private Sub UpdateTray()
        _notify.UpdateTray(_item, _kNox.QuickAccessItems, _config.HidePasswordInTray)
    End Sub

    Private Sub LeaveProperty(ByVal ItemProperty As kNoxTextBox, ByVal e As EventArgs)
        _item.UpdateProperty(ItemProperty)
        UpdateTray()
    End Sub

    Private Sub EnterProperty(ByVal sender As Object, ByVal e As EventArgs)
        sbrkNox.Text = sender.Tag
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        If Not _item Is Nothing Then _item.Notes = txtNotes.Text
    End Sub

    Private Sub dtpPasswordExpiry_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpPasswordExpiry.ValueChanged
        If _item Is Nothing Then Exit Sub
        If dtpPasswordExpiry.Checked Then
            _item.PasswordExpiry = dtpPasswordExpiry.Value
        Else
            _item.PasswordExpiry = Nothing
        End If
    End Sub

    Private Sub btnCustomAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomAdd.Click
        Dim dlg As New frmCustomProperty
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            _item.CustomProperties.Add(dlg.NewCustomProperty)
            ShowCustomProperties()
        End If
    End Sub

    Private Sub btnCustomEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomEdit.Click
        If lstCustomProperties.SelectedItem Is Nothing Then Exit Sub
        Dim dlg As New frmCustomProperty(lstCustomProperties.SelectedItem)
        If dlg.ShowDialog(Me) = DialogResult.OK Then ShowCustomProperties()
    End Sub

#Region " Menu "
    Private Sub mnuNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewItem.Click
        Dim dlg As New frmNewkNoxItem(_kNox.ItemTypes, True)
        dlg.ShowDialog(Me)
        If Not dlg.NewkNoxItem Is Nothing Then AddItem(dlg.NewkNoxItem)
    End Sub

    Friend Sub AddItem(ByVal item As kNoxItem)
        _kNox.Items.Add(item)
        _kNox.Items.Sort(New kNoxItemsSorter)
        ShowItems(item)
        _kNox.Save(_config.FilePath)
    End Sub

    Private Sub mnuDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteItem.Click
        DeleteItem(_item)
    End Sub

    Friend Sub DeleteItem(ByVal item As kNoxItem)
        Dim index As Integer = lstItems.SelectedIndex
        _kNox.Items.Remove(item)
        ' A GUID left without its item would give Nothing in QuickAccessItems.
        _kNox.QuickAccess.Remove(item.GUID)

        ' The tray always shows an item, so the last one must be replaced.
        Do While _kNox.Items.Count = 0
            Dim dlg As New frmNewkNoxItem(_kNox.ItemTypes, False)
            dlg.ShowDialog(Me)
            If Not dlg.NewkNoxItem Is Nothing Then _kNox.Items.Add(dlg.NewkNoxItem)
        Loop

        ShowItems(_kNox.Items(Math.Min(index, _kNox.Items.Count - 1)))
        _kNox.Save(_config.FilePath)
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim dlg As New frmkNoxConfig(_config.Clone, _kNox)
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim dataFile As frmDataFileManagement.DataFileOptionTypes = frmDataFileManagement.DataFileOptionTypes.Overwrite
        If dlg.config.FilePath <> _config.FilePath AndAlso IO.File.Exists(dlg.config.FilePath & kNox.Filename) Then
            Dim dlgDataFile As New frmDataFileManagement
            dlgDataFile.ShowDialog(Me)
            dataFile = dlgDataFile.DataFileManagementResult
        End If

        ApplyOptions(dlg.config, dlg.types, dlg.quickAccess, dataFile)
    End Sub

    ''' <summary>
    ''' Takes the Options dialog's results: its settings, its edited clones of the item types and
    ''' its quick-access GUIDs, and what to do with a data file already at a new FilePath.
    ''' </summary>
    Friend Sub ApplyOptions(ByVal config As kNoxConfig, ByVal types As ArrayList, ByVal quickAccess As ArrayList, ByVal dataFile As frmDataFileManagement.DataFileOptionTypes)
        Select Case dataFile
            Case frmDataFileManagement.DataFileOptionTypes.UseExisting
                ' The file found there is read at the next start.
                config.Save()
                Application.Exit()
                Exit Sub
            Case frmDataFileManagement.DataFileOptionTypes.Cancel
                config.FilePath = _config.FilePath
        End Select
        _config = config

        _kNox.ItemTypes = types
        Dim defaultType As kNoxItemType = Nothing
        For Each itemType As kNoxItemType In types
            If defaultType Is Nothing AndAlso itemType.IsDefaultType Then defaultType = itemType
        Next
        For Each item As kNoxItem In _kNox.Items
            If _kNox.GetTypeProperties(item.ItemType) Is Nothing Then item.ItemType = defaultType.GUID
        Next

        ' Defered Updates: the types' changes reach the items of each type.
        For Each itemType As kNoxItemType In types
            For Each item As kNoxItem In _kNox.Items
                If item.ItemType = itemType.GUID Then
                    For Each typeProperty As kNoxItemTypeProperty In itemType.GetNewProperties
                        item.Properties.Add(typeProperty.TokNoxItemProperty)
                    Next
                    For Each typeProperty As kNoxItemTypeProperty In itemType.GetDirtyProperties
                        item.UpdateProperty(typeProperty)
                    Next
                End If
            Next
        Next

        _kNox.QuickAccess = quickAccess
        ShowItems(_item)

        _config.Save()
        _kNox.Save(_config.FilePath)
    End Sub

    Private Sub mnuInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInstall.Click
        Dim dlg As New frmInstallkNox
        dlg.ShowDialog(Me)
        ' InstallPath stays Nothing after Cancel.
        If Not dlg.InstallPath Is Nothing Then Install(dlg.InstallPath)
    End Sub

    ''' <summary>
    ''' Puts a kNox that runs from the given folder there: the program and its libraries, its
    ''' settings marked as on removable media, and the data.
    ''' </summary>
    Friend Sub Install(ByVal installPath As String)
        IO.File.Copy(Application.ExecutablePath, IO.Path.Combine(installPath, "kNox.exe"))
        ' The libraries beside it go too: the About box's images need System.Resources.Extensions.
        For Each library As String In IO.Directory.GetFiles(Application.StartupPath, "*.dll")
            IO.File.Copy(library, IO.Path.Combine(installPath, IO.Path.GetFileName(library)))
        Next

        Dim config As kNoxConfig = _config.Clone
        config.RemovableMedia = True
        config.FilePath = installPath
        config.Save(installPath)

        _kNox.Save(installPath)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim dlg As New frmAbout
        dlg.ShowDialog(Me)
    End Sub
#End Region

#Region " Tray "
    Private Sub _notify_ActivateForm() Handles _notify.ActivateForm
        Me.Show()
        Me.Activate()
    End Sub

    Private Sub _notify_QuickAccess(ByVal kNoxItemName As String) Handles _notify.QuickAccess
        lstItems.SelectedIndex = lstItems.FindStringExact(kNoxItemName)
    End Sub

    Private Sub _notify_CloseForm() Handles _notify.CloseForm
        _kNox.Save(_config.FilePath)
        _config.Save()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        _notify_CloseForm()
        Application.Exit()
    End Sub

    Private Sub frmkNox_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Application.Run() has no main form, so the window only hides and the tray stays.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
#End Region

End Class
