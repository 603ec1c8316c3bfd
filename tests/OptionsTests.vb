''' <summary>
''' Exercises the Options dialog against a Harness window. Each test opens the dialog on a clone of
''' the settings and the live data, changes it through its controls or through its edited clone
''' types, clicks OK, and passes the results to ApplyOptions as mnuOptions_Click does. The checks
''' then read the window's rows, the tray, the live data and the saved files. They cover type edits,
''' a deleted type, the default type, the display settings, the quick-access list, and the three
''' choices for a new folder that already holds data.
''' </summary>
Public Class OptionsTests

    ''' <summary>The Options dialog as the window makes it, shown so that its Load runs.</summary>
    Private Shared Function OpenOptions(ByVal h As Harness) As frmkNoxConfig
        ' The clone leaves the harness settings untouched until ApplyOptions takes the dialog's
        ' copy.
        Dim dlg As New frmkNoxConfig(h.Config.Clone, h.Data)
        dlg.Show()
        Return dlg
    End Function

    Private Shared Function DialogType(ByVal dlg As frmkNoxConfig, ByVal typeName As String) As kNoxItemType
        Return dlg.types.Cast(Of kNoxItemType).Single(Function(t) t.TypeName = typeName)
    End Function

    Private Shared Sub Apply(ByVal h As Harness, ByVal dlg As frmkNoxConfig, Optional ByVal dataFile As frmDataFileManagement.DataFileOptionTypes = frmDataFileManagement.DataFileOptionTypes.Overwrite)
        ' PerformClick runs the dialog's OK handler before its results are read.
        dlg.btnOK.PerformClick()
        ' Overwrite is the default because mnuOptions_Click also keeps it when the path is
        ' unchanged or no data file is at the new path.
        h.Window.ApplyOptions(dlg.config, dlg.types, dlg.quickAccess, dataFile)
    End Sub

    <Fact>
    Public Sub TypeEditsReachTheItemsOfThatType()
        Using h As New Harness
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            Dim software As kNoxItemType = DialogType(dlg, "Software")
            ' This snapshot is taken before PIN is added, so the lookups below find only the
            ' type's existing properties.
            Dim typeProperties As List(Of kNoxItemTypeProperty) = software.ItemTypeProperties.Cast(Of kNoxItemTypeProperty).ToList
            ' As the property dialogs leave them: a new property last, one renamed, one moved up.
            software.ItemTypeProperties.Add(New kNoxItemTypeProperty With {.Title = "PIN", .PropertyType = kNoxItemTypeProperty.PropertyTypes.Password, .SortOrder = 4})
            typeProperties.Single(Function(p) p.Title = "Username:").Title = "Login"
            software.SetPosition(typeProperties.Single(Function(p) p.Title = "Web Site:"), 0)

            ' The first-run item is of this type. ApplyOptions adds the type's new properties to
            ' it and updates its changed ones.
            Apply(h, dlg)

            ' The renamed and added titles come back with a colon: "Login" becomes "Login:" and
            ' "PIN" becomes "PIN:". Web Site, moved to position 0, now leads, and PIN with sort
            ' order 4 is last.
            Assert.Equal({"Web Site:", "Product ID:", "Login:", "Password:", "PIN:"}, h.Rows.Select(Function(r) r.kNoxItemProperty.Title))
            Dim saved As kNoxItem = kNox.GetSettings(h.Folder).Items(0)
            ' The saved sort orders give the same sequence as the rows shown.
            Assert.Equal({"Web Site:", "Product ID:", "Login:", "Password:", "PIN:"}, saved.Properties.Cast(Of kNoxItemProperty).OrderBy(Function(p) p.SortOrder).Select(Function(p) p.Title))
        End Using
    End Sub

    <Fact>
    Public Sub ItemOfADeletedTypeGoesToTheDefaultType()
        Using h As New Harness
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            dlg.tabOptions.SelectedTab = dlg.tabItemTypes
            dlg.cboItemTypes.SelectedItem = DialogType(dlg, "Software")
            dlg.btnTypeDelete.PerformClick()
            ' With the last type deleted, the dialog selects the one before it.
            Assert.Equal("Password", dlg.cboItemTypes.SelectedItem.TypeName)

            Apply(h, dlg)

            ' The item's old type GUID no longer resolves through GetTypeProperties. ApplyOptions
            ' therefore gives it the first type flagged IsDefaultType, which is Web Site here.
            Assert.Equal(h.ItemType("Web Site").GUID, h.Data.Items(0).ItemType)
            Assert.True(h.ItemType("Web Site").IsDefaultType)
        End Using
    End Sub

    <Fact>
    Public Sub DefaultTypeChoiceIsTheOneNewItemPreselects()
        Using h As New Harness
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            Dim password As kNoxItemType = DialogType(dlg, "Password")
            dlg.cboDefaultType.SelectedItem = password

            ' Choosing a default type both sets config.DefaultType and moves the IsDefaultType
            ' flag, so exactly one type holds it.
            Assert.Equal(password.GUID, dlg.config.DefaultType)
            Assert.Equal({"Password"}, dlg.types.Cast(Of kNoxItemType).Where(Function(t) t.IsDefaultType).Select(Function(t) t.TypeName))
            Apply(h, dlg)
            Dim newItem As New frmNewkNoxItem(h.Data.ItemTypes, True)
            newItem.Show()
            Assert.Equal("Password", newItem.cboType.SelectedItem.TypeName)
        End Using
    End Sub

    <Fact>
    Public Sub PropertyListFollowsTheChosenTypeInSortOrder()
        Using h As New Harness
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            Dim shown As Func(Of String()) = Function() dlg.lstTypeProperties.Items.Cast(Of kNoxItemTypeProperty).Select(Function(p) p.Title).ToArray
            Assert.Equal({"Username:", "Password:", "Web Site:"}, shown())

            ' Choosing a type replaces the list with that type's properties, sorted by sort order.
            dlg.cboItemTypes.SelectedItem = DialogType(dlg, "Software")
            Assert.Equal({"Product ID:", "Username:", "Password:", "Web Site:"}, shown())

            dlg.tabOptions.SelectedTab = dlg.tabItemTypes
            dlg.lstTypeProperties.SelectedIndex = 1
            ' With the second property selected, Up swaps it with the first.
            dlg.btnUp.PerformClick()
            Assert.Equal({"Username:", "Product ID:", "Password:", "Web Site:"}, shown())
        End Using
    End Sub

    <Fact>
    Public Sub SettingsShowAtOnceAndAreSaved()
        Using h As New Harness
            ' The password needs a value so that the tray text can show it once hiding is off.
            CType(h.Data.Items(0), kNoxItem).Properties.Cast(Of kNoxItemProperty).Single(Function(p) p.Title = "Password:").Data = "pw"
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            dlg.chkHidePassword.Checked = False
            dlg.chkHidePasswordInTray.Checked = False

            Apply(h, dlg)

            ' ShowItems clears the list before it selects again, so the selection handler runs
            ' once more. The rows are rebuilt with the new HidePassword, which leaves the box
            ' unmasked.
            Assert.Equal(ControlChars.NullChar, h.Row("Password:").PasswordChar)
            ' The same selection handler calls UpdateTray with HidePasswordInTray off, so the tray
            ' text shows the password.
            Assert.Contains("Password: pw", h.Tray.Text)
            Assert.False(kNoxConfig.GetSettings().HidePassword)
        End Using
    End Sub

    <Fact>
    Public Sub QuickAccessListReachesDataAndTrayMenu()
        Using h As New Harness
            Dim dlg As frmkNoxConfig = OpenOptions(h)
            dlg.tabOptions.SelectedTab = dlg.tabQuickAccess
            ' The right button moves the selected item, the first one, into the quick-access list.
            dlg.btnRight.PerformClick()

            Apply(h, dlg)

            Assert.Equal({h.Data.Items(0).GUID}, h.Data.QuickAccess.Cast(Of String))
            ' The quick-access titles head the tray menu, followed by a separator.
            Assert.Equal({"TalteVik", "-"}, h.TrayMenu.Take(2))
        End Using
    End Sub

#Region " A new data folder that already holds kNox.xml "
    Private Shared Function ApplyWithDataAlreadyIn(ByVal h As Harness, ByVal dataFile As frmDataFileManagement.DataFileOptionTypes) As String
        Dim other As String = Harness.NewFolder()
        Dim existing As New kNox(True)
        ' The new title tells this file's data apart from the harness data in the checks below.
        existing.Items(0).Title = "Existing"
        existing.Save(other)

        Dim dlg As frmkNoxConfig = OpenOptions(h)
        ' As the folder button leaves them.
        dlg.config.FilePath = other
        ' The test sets the folder itself and passes the data-file choice to Apply, so
        ' frmDataFileManagement is never shown.
        dlg.txtFileLocation.Text = other
        Apply(h, dlg, dataFile)
        Return other
    End Function

    <Fact>
    Public Sub OverwriteSavesTheDataInTheNewFolder()
        Using h As New Harness
            Dim other As String = ApplyWithDataAlreadyIn(h, frmDataFileManagement.DataFileOptionTypes.Overwrite)
            ' With Overwrite, ApplyOptions saves the live data over the file already in the new
            ' folder.
            Assert.Equal("TalteVik", kNox.GetSettings(other).Items(0).Title)
            Assert.Equal(other, kNoxConfig.GetSettings().FilePath)
        End Using
    End Sub

    <Fact>
    Public Sub UseExistingKeepsThatFileForTheNextStart()
        Using h As New Harness
            Dim other As String = ApplyWithDataAlreadyIn(h, frmDataFileManagement.DataFileOptionTypes.UseExisting)
            ' With UseExisting, ApplyOptions saves only the settings and calls Application.Exit,
            ' so the file in the new folder stays as it was.
            Assert.Equal("Existing", kNox.GetSettings(other).Items(0).Title)
            Assert.Equal(other, kNoxConfig.GetSettings().FilePath)
            ' The harness never saved data to its own folder, and UseExisting does not save any,
            ' so nothing is found there.
            Assert.Null(kNox.GetSettings(h.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub CancelKeepsTheOldFolder()
        Using h As New Harness
            Dim other As String = ApplyWithDataAlreadyIn(h, frmDataFileManagement.DataFileOptionTypes.Cancel)
            Assert.Equal("Existing", kNox.GetSettings(other).Items(0).Title)
            ' Cancel puts the old FilePath back into the dialog's settings, so the live data is
            ' saved in the old folder and the other file is left alone.
            Assert.Equal(h.Folder, kNoxConfig.GetSettings().FilePath)
            Assert.Equal("TalteVik", kNox.GetSettings(h.Folder).Items(0).Title)
        End Using
    End Sub
#End Region

End Class
