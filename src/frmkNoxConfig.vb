''' <summary>
''' Edits a copy of the item types, the user's settings and the quick-access selection in one
''' dialog, with one page for each. The constructor clones every item type, so type and property
''' edits touch only the copies held in types. Page one binds its controls straight to config. On
''' page two, the combo and the property list share one currency manager over types, and moving to
''' another type rebinds, re-sorts and refreshes its property list. The property buttons all re-sort
''' after a change and refresh the property manager. OK rebuilds quickAccess as item GUIDs. Cancel
''' sets config to Nothing.
''' </summary>
Public Class frmkNoxConfig
    Public config As kNoxConfig
    Public types As ArrayList
    Public quickAccess As ArrayList
    Private WithEvents cmTypes As CurrencyManager
    Private WithEvents cmTypeProperties As CurrencyManager
    Private _items As ArrayList
    ''' <summary>
    ''' Read only by the quick-access page, which lists every entry in it.
    ''' </summary>
    Private _kNox As kNox
    Private revkNoxItemTypePropertySort As RevkNoxItemTypePropertySorter

    Public Sub New(ByRef kNoxConfig As kNoxConfig, ByVal kNox As kNox)
        MyBase.New()

        InitializeComponent()

        _kNox = kNox

        'Clone all the types
        Dim t As kNoxItemType
        Dim types As New ArrayList
        ' Each type is cloned, so renames, added properties and default flags set here stay out of
        ' _kNox.ItemTypes.
        For Each t In _kNox.ItemTypes
            types.Add(t.Clone)
        Next

        ''Hold a reference to the user's config
        config = kNoxConfig
        ''hold our duplicate list of item types
        Me.types = types
        _items = kNox.Items
        Me.quickAccess = quickAccess
    End Sub

    Private Sub frmkNoxConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Page 1
        txtFileLocation.DataBindings.Add("Text", config, "FilePath")
        ' These bindings write into the object held by config as soon as a control changes, not
        ' only when OK is pressed.
        chkHidePassword.DataBindings.Add("Checked", config, "HidePassword")
        chkHidePasswordInTray.DataBindings.Add("Checked", config, "HidePasswordInTray")
        chkMinimiseOnStartup.DataBindings.Add("Checked", config, "Minimise")

        'Page 2 - kNox Item Types
        'Setup the comparer for sorting
        revkNoxItemTypePropertySort = New RevkNoxItemTypePropertySorter()

        'Setup the default type list
        SetupDefaultTypeList()

        'Setup the kNox item types list
        cboItemTypes.DataSource = types
        cboItemTypes.DisplayMember = "TypeName"
        cboItemTypes.ValueMember = "TypeName"
        ' Binding the DataSource property to a member of types makes the list follow the current
        ' type, so a new position in cmTypes swaps in that type's properties.
        lstTypeProperties.DataBindings.Add("Datasource", types, "ItemTypeProperties")
        ' The combo and the list were bound to the same types object in this form's binding
        ' context, so this is the manager that drives both of them.
        cmTypes = Me.BindingContext(types)
        cmTypes.Current.ItemTypeProperties.Sort(revkNoxItemTypePropertySort)
        cmTypeProperties = Me.BindingContext(cmTypes.Current.ItemTypeProperties)
        ' The list was bound before the sort, so it shows the sorted order only once refreshed.
        cmTypeProperties.Refresh()

        'Page 3 - Quick Access Items
        SetupQuickAccess()

        ' Run only after cmTypes exists, because it reads cmTypes.Current.
        SetDeleteButton()
    End Sub

    Private Sub SetupDefaultTypeList()
        ' Re-running this rebuilds the combo from scratch, so types added or renamed on page two
        ' appear here.
        cboDefaultType.Items.Clear()
        Dim t As kNoxItemType

        For Each t In types
            cboDefaultType.Items.Add(t)
        Next

        With cboDefaultType
            .DisplayMember = "TypeName"
            ' If no type is flagged as default, GetDefaultType returns Nothing and the combo is
            ' left with no selection.
            .SelectedItem = GetDefaultType()
        End With
    End Sub

    ''' <summary>
    ''' Returns the first type whose flag is set, or Nothing when none is set.
    ''' </summary>
    Private Function GetDefaultType() As kNoxItemType
        Dim t As kNoxItemType

        For Each t In types
            If t.IsDefaultType = True Then
                Return t
            End If
        Next
    End Function

    ''' <summary>
    ''' Exactly the matching type becomes the default and every other type is cleared. If no GUID
    ''' matches, every flag ends up False and config.DefaultType keeps its old value. The result is
    ''' True in all cases.
    ''' </summary>
    Private Function SetDefaultType(ByVal defGUID As String) As Boolean
        Dim t As kNoxItemType

        For Each t In types
            If t.GUID = defGUID Then
                'Set the new default
                t.IsDefaultType = True
                config.DefaultType = defGUID
            Else
                'Stop being the default
                t.IsDefaultType = False
            End If
        Next

        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Exit without cloning the Type
        config = Nothing
        ' Only config is cleared. The cloned types and quickAccess keep whatever edits were made.
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Check QuickAccessList
        quickAccess = New ArrayList
        Dim i As kNoxItem
        ' The GUIDs keep the order in which lstQuickAccess shows its items. The caller reads them
        ' from the public field.
        For Each i In lstQuickAccess.Items
            quickAccess.Add(i.GUID)
        Next

        Me.Close()
    End Sub

    Private Sub btnTypeRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTypeRename.Click
        Dim dlg As frmkNoxItemType
        ' The dialog edits the current clone in place, so on OK a refresh of the manager is enough
        ' to show the new name.
        dlg = New frmkNoxItemType(cmTypes.Current)
        dlg.ShowDialog()
        If dlg.DialogResult = DialogResult.OK Then
            cmTypes.Refresh()
        End If
    End Sub

    Private Sub btnTypeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTypeAdd.Click
        Dim dlg As frmkNoxItemType
        dlg = New frmkNoxItemType
        dlg.ShowDialog()
        If dlg.DialogResult = DialogResult.OK Then
            types.Add(dlg.NewItemType)
            cmTypes.Refresh()
            cmTypes.Position = types.Count
        End If
    End Sub

    Private Sub btnTypeDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTypeDelete.Click
        Dim deleted As Object = cboItemTypes.SelectedItem
        ' The manager cannot refresh while its position lies past the end of the list, so the last
        ' type first hands the position to the one before it.
        If cmTypes.Position = cmTypes.Count - 1 Then cmTypes.Position -= 1
        cmTypes.List.Remove(deleted)
        cmTypes.Refresh()
        lstTypeProperties.DisplayMember = "DisplayMember"
    End Sub

    ''' <summary>
    ''' Raised both when the user picks another type and after a delete or a refresh moves the
    ''' position.
    ''' </summary>
    Private Sub cmTypes_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTypes.CurrentChanged
        lstTypeProperties.DisplayMember = "DisplayMember"
        cmTypeProperties = Me.BindingContext(cmTypes.Current.ItemTypeProperties)
        ' Up and Down take the list index as the sort order, so the list must be in that order.
        cmTypes.Current.ItemTypeProperties.Sort(revkNoxItemTypePropertySort)
        cmTypeProperties.Refresh()
        SetDeleteButton()
    End Sub

    Private Sub cmTypes_ItemChanged(ByVal sender As Object, ByVal e As ItemChangedEventArgs) Handles cmTypes.ItemChanged
        ' Refilled after a refresh, the combo shows no type until it is selected again.
        cboItemTypes.SelectedIndex = cmTypes.Position
    End Sub

    ''' <summary>
    ''' Keeps the default type from being deleted. Each change of current type calls this again.
    ''' </summary>
    Public Sub SetDeleteButton()
        'Enable the delete button only if the current item is not the default type
        If cmTypes.Current.IsDefaultType = True Then
            btnTypeDelete.Enabled = False
        Else
            btnTypeDelete.Enabled = True
        End If
    End Sub

    Private Sub btnPropertyAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertyAdd.Click
        Dim dlg As frmkNoxItemTypeProperty
        dlg = New frmkNoxItemTypeProperty
        dlg.ShowDialog()
        If dlg.DialogResult = DialogResult.OK Then
            ' The new property takes the current count as its sort order. For example, a type with
            ' three properties gives the new one order 3, which puts it at the end.
            dlg.NewItemTypeProperty.SortOrder = lstTypeProperties.Items.Count
            cmTypes.Current.ItemTypeProperties.Add(dlg.NewItemTypeProperty)

            If cmTypes.Current.ItemTypeProperties.Count = 1 Then
                'Was the first address type to get added to the list so revert the display member back to the properties 
                lstTypeProperties.DisplayMember = "DisplayMember"
            End If
            cmTypeProperties.Refresh()
        End If
    End Sub

    Private Sub btnPropertyEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertyEdit.Click
        Dim itp As kNoxItemTypeProperty
        Dim dlg As frmkNoxItemTypeProperty

        With lstTypeProperties
            itp = CType(.SelectedItem, kNoxItemTypeProperty)
            ' The dialog edits the selected property object itself, so on OK only a refresh is
            ' needed, with no re-add.
            dlg = New frmkNoxItemTypeProperty(itp)
            .SelectedItem = itp
        End With

        dlg.ShowDialog()
        If dlg.DialogResult = DialogResult.OK Then
            cmTypeProperties.Refresh()
        End If
    End Sub

    Private Sub btnPropertyDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertyDelete.Click
        Dim itp As kNoxItemTypeProperty

        itp = CType(lstTypeProperties.SelectedItem, kNoxItemTypeProperty)
        ' The property is handed the list count as its position before it leaves the collection.
        ' The sort that follows puts the remaining properties back in order.
        cmTypes.Current.SetPosition(itp, lstTypeProperties.Items.Count)
        cmTypes.Current.ItemTypeProperties.Remove(itp)
        cmTypes.Current.ItemTypeProperties.Sort(revkNoxItemTypePropertySort)
        cmTypeProperties.Refresh()
    End Sub

    Private Sub cmTypeProperties_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTypeProperties.PositionChanged
        ' The display member is set again each time the selection in the property manager moves,
        ' as it is after other list changes.
        lstTypeProperties.DisplayMember = "DisplayMember"
    End Sub

    Private Sub btnFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileLocation.Click
        Dim FolderBrowser As New FolderBrowserDialog

        With FolderBrowser
            .ShowDialog()

            .ShowNewFolderButton = True
        End With

        ' If the dialog is cancelled, the path stays empty and the configured location is not
        ' changed.
        If FolderBrowser.SelectedPath <> "" Then
            config.FilePath = FolderBrowser.SelectedPath
            ' The text box is set as well, so it shows the new path at once.
            txtFileLocation.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Clicking the General tab rebuilds the default-type list from the cloned types.
    ''' </summary>
    Private Sub TabGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabGeneral.Click
        SetupDefaultTypeList()
    End Sub

    Private Sub cboDefaultType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefaultType.SelectedIndexChanged
        ' SetupDefaultTypeList clears the combo first, which leaves nothing selected.
        If cboDefaultType.SelectedItem IsNot Nothing Then SetDefaultType(cboDefaultType.SelectedItem.GUID)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's name. For example, with
    ''' index 2 selected, Up asks SetPosition for 1 and Down asks for 3.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click, btnDown.Click
        Dim itp As kNoxItemTypeProperty
        Dim index As Integer

        itp = lstTypeProperties.SelectedItem
        If sender.name = "btnUp" Then
            index = lstTypeProperties.SelectedIndex - 1
            cmTypes.Current.SetPosition(itp, index)
        Else
            index = lstTypeProperties.SelectedIndex + 1
            cmTypes.Current.SetPosition(itp, index)
        End If

        'Sort
        cmTypes.Current.ItemTypeProperties.Sort(revkNoxItemTypePropertySort)
        'Refresh the UI and list
        cmTypeProperties.Refresh()
        ' The moved property is selected again, so repeated clicks keep moving the same entry.
        lstTypeProperties.SelectedItem = itp
    End Sub

    Private Sub lstTypeProperties_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTypeProperties.SelectedIndexChanged
        ' For example, with four properties, index 0 disables Up and index 3 disables Down. A
        ' single property disables both. An empty list has index -1, which equals Count - 1, so
        ' Down is disabled and Up stays enabled.
        If lstTypeProperties.SelectedIndex = 0 Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If

        If lstTypeProperties.SelectedIndex = lstTypeProperties.Items.Count - 1 Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If
    End Sub

    'page 3
    Private Sub SetupQuickAccess()
        'Add all the items that are not in the Quick Access group
        Dim i As kNoxItem
        ' Every item starts in the left list. Those named by GUID in _kNox.QuickAccess are then
        ' moved to the right.
        For Each i In _items
            lstkNoxItems.Items.Add(i)
        Next

        'Move any of the knoxItem's that are in the quick Access list to that list
        Dim guid As String
        For Each guid In _kNox.QuickAccess
            i = _kNox.GetkNoxItemFromGUID(guid)
            lstQuickAccess.Items.Add(i)
            lstkNoxItems.Items.Remove(i)
        Next

        ' A button that moves items out of an empty list is disabled, and each list that has items
        ' starts with its first one selected.
        If lstQuickAccess.Items.Count > 0 Then
            lstQuickAccess.SelectedIndex = 0
        Else
            btnLeft.Enabled = False
        End If

        If lstkNoxItems.Items.Count > 0 Then
            lstkNoxItems.SelectedIndex = 0
        Else
            btnRight.Enabled = False
        End If
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        Dim index As Integer
        Dim i As kNoxItem

        index = lstkNoxItems.SelectedIndex

        i = CType(lstkNoxItems.SelectedItem, kNoxItem)
        lstQuickAccess.Items.Add(i)
        lstkNoxItems.Items.Remove(i)

        ' The selection moves to the entry above the one removed. For example, removing index 3
        ' selects index 2, and removing index 0 selects the new first item if there is one.
        If index > 0 Then
            lstkNoxItems.SelectedIndex = index - 1
        ElseIf lstkNoxItems.Items.Count > 0 Then
            lstkNoxItems.SelectedIndex = 0
        End If

        lstQuickAccess.SelectedItem = i

        If lstkNoxItems.Items.Count = 0 Then
            btnRight.Enabled = False
        Else
            btnRight.Enabled = True
        End If
        ' The quick-access list now holds at least the moved item, so moving it back is allowed.
        btnLeft.Enabled = True
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        Dim index As Integer
        Dim i As kNoxItem

        index = lstQuickAccess.SelectedIndex

        i = CType(lstQuickAccess.SelectedItem, kNoxItem)
        lstkNoxItems.Items.Add(i)
        lstQuickAccess.Items.Remove(i)

        ' Mirrors btnRight_Click: the selection steps up by one, or goes to the first item when
        ' index 0 was removed.
        If index > 0 Then
            lstQuickAccess.SelectedIndex = index - 1
        ElseIf lstQuickAccess.Items.Count > 0 Then
            lstQuickAccess.SelectedIndex = 0
        End If

        lstkNoxItems.SelectedItem = i

        If lstQuickAccess.Items.Count = 0 Then
            btnLeft.Enabled = False
        Else
            btnLeft.Enabled = True
        End If
        ' The item list now has at least one entry, so moving an item across is allowed again.
        btnRight.Enabled = True
    End Sub
End Class
