''' <summary>
''' Drives the main window through a Harness, which joins the first-run data, a tray and a shown
''' window that saves to its own temporary folder. Each test acts through the controls or the
''' window's Friend methods, then checks the list, the property rows, the live items, the tray menu
''' and the saved files. Focus changes are imitated with Harness.Raise, because a field's text
''' reaches its item only on Leave. Saved results are read back with kNox.GetSettings for the data
''' and kNoxConfig.GetSettings for the settings.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub WindowShowsTheChosenItemsFieldsInSortOrder()
        Using h As New Harness
            Assert.Equal("TalteVik", h.Window.lstItems.SelectedItem.Title)
            ' Rows reverses the panel order, and ShowItem adds panels from the highest sort order
            ' down, so this list is in sort order, top first.
            Assert.Equal({"Product ID:", "Username:", "Password:", "Web Site:"}, h.Rows.Select(Function(r) r.kNoxItemProperty.Title))
            ' HidePassword is on at first run: the password is masked and has a confirm box.
            Assert.Equal("#"c, h.Row("Password:").PasswordChar)
            ' Index 2 is the Password row in the order checked above.
            Assert.Equal(2, h.Rows(2).Controls.OfType(Of TextBox).Count)
            Assert.Equal("http://www.taltevik.com", h.Row("Web Site:").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditedFieldReachesItemAndTrayWhenLeft()
        Using h As New Harness
            Dim box As kNoxTextBox = h.Row("Username:")
            Harness.Raise(box, "OnEnter")
            ' EnterProperty copies the entered box's Tag into the status bar.
            Assert.Equal("Enter the Username", h.Window.sbrkNox.Text)

            box.Text = "bob"
            ' LeaveProperty calls UpdateProperty and then UpdateTray, so both the item and the
            ' tray menu change only here, not when Text is set.
            Harness.Raise(box, "OnLeave")

            Dim item As kNoxItem = h.Data.Items(0)
            Assert.Equal("bob", item.Properties.Cast(Of kNoxItemProperty).Single(Function(p) p.Title = "Username:").Data)
            Assert.Contains("Copy Username", h.TrayMenu)
        End Using
    End Sub

    <Fact>
    Public Sub NotesAndExpiryAreEditedInPlace()
        Using h As New Harness
            Dim item As kNoxItem = h.Data.Items(0)
            ' _item is set once ShowItem ends, so TextChanged writes the note straight into the
            ' item.
            h.Window.txtNotes.Text = "note"
            ' The ValueChanged handler stores the value only while the picker is checked and
            ' writes Nothing otherwise, so Checked is set before Value.
            h.Window.dtpPasswordExpiry.Checked = True
            h.Window.dtpPasswordExpiry.Value = New Date(2030, 1, 2)

            Assert.Equal("note", item.Notes)
            Assert.Equal(New Date(2030, 1, 2), item.PasswordExpiry.Date)
        End Using
    End Sub

    <Fact>
    Public Sub CustomPropertiesShowTitlesInOneColumn()
        Using h As New Harness
            Dim item As New kNoxItem With {.Title = "Bank", .Properties = h.ItemType("Password").ToItemProperties}
            item.CustomProperties.Add(New kNoxItemCustomProperty("PIN", "1234"))
            ' The custom property dialog takes titles of up to 40 characters.
            item.CustomProperties.Add(New kNoxItemCustomProperty(New String("x"c, 40), "5678"))

            h.Window.AddItem(item)

            Dim list As ListBox = h.Window.lstCustomProperties
            ' Each title and its colon are padded with spaces to 40 characters, then a tab and the
            ' value follow. "PIN:" is 4 characters, so 36 spaces are added. The 40-character title
            ' plus its colon makes 41 characters, so it gets no padding.
            Assert.Equal({"PIN:" & New String(" "c, 36) & vbTab & "1234", New String("x"c, 40) & ":" & vbTab & "5678"}, list.Items.Cast(Of Object).Select(Function(p) list.GetItemText(p)))
        End Using
    End Sub

    <Fact>
    Public Sub TrayQuickAccessSelectsItemInWindow()
        Using h As New Harness
            Dim mail As kNoxItem = h.AddItem("Mail", "Username")
            ' After AddItem sorts the list, Mail is at index 0, so index 1 moves the selection
            ' away from it. The quick-access click must bring it back.
            h.Window.lstItems.SelectedIndex = 1
            h.Data.QuickAccess.Add(mail.GUID)
            h.Notify.UpdateTray(h.Data.Items(1), h.Data.QuickAccessItems)

            ' The first tray entry is the quick-access item. The window's QuickAccess handler
            ' finds its title with FindStringExact and selects it, and the selection handler then
            ' calls UpdateTray, which makes it the tray's current item.
            h.Tray.ContextMenu.MenuItems(0).PerformClick()

            Assert.Same(mail, h.Window.lstItems.SelectedItem)
            Assert.Same(mail, h.Notify.CurrentItem)
        End Using
    End Sub

    <Fact>
    Public Sub TrayExitSavesDataAndSettings()
        Using h As New Harness
            h.Row("Username:").Text = "bob"
            Harness.Raise(h.Row("Username:"), "OnLeave")

            ' The last tray entry is expected to save both the data in the configured folder and
            ' the settings.
            h.Tray.ContextMenu.MenuItems.Cast(Of MenuItem).Last.PerformClick()

            Dim saved As kNoxItem = kNox.GetSettings(h.Folder).Items(0)
            Assert.Equal("bob", saved.Properties.Cast(Of kNoxItemProperty).Single(Function(p) p.Title = "Username:").Data)
            Assert.Equal(h.Folder, kNoxConfig.GetSettings().FilePath)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowOnlyHidesIt()
        Using h As New Harness
            ' Close from code gives CloseReason.UserClosing, which FormClosing cancels before
            ' hiding the window.
            h.Window.Close()
            Assert.False(h.Window.Visible)
            Assert.False(h.Window.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub NewItemJoinsSortedListWithItsTypesFieldsAndIsSaved()
        Using h As New Harness
            ' After OK, NewkNoxItem holds the chosen type's fields. The test hands it to AddItem
            ' as mnuNewItem_Click does.
            Dim dlg As New frmNewkNoxItem(h.Data.ItemTypes, True)
            dlg.Show()
            dlg.txtTitle.Text = "Mail"
            dlg.cboType.SelectedItem = h.ItemType("Username")
            dlg.btnOK.PerformClick()

            h.Window.AddItem(dlg.NewkNoxItem)

            ' AddItem sorts the list again and selects the new item, which sorts first here.
            Assert.Equal({"Mail", "TalteVik"}, h.Window.lstItems.Items.Cast(Of kNoxItem).Select(Function(i) i.Title))
            Assert.Equal("Mail", h.Window.lstItems.SelectedItem.Title)
            Assert.Equal(h.ItemType("Username").GUID, dlg.NewkNoxItem.ItemType)
            Assert.Equal({"Username:", "Password:"}, h.Rows.Select(Function(r) r.kNoxItemProperty.Title))
            ' Two saved items show that AddItem wrote the file.
            Assert.Equal(2, kNox.GetSettings(h.Folder).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeletedQuickAccessItemLeavesListAndTrayMenu()
        Using h As New Harness
            Dim mail As kNoxItem = h.AddItem("Mail", "Username")
            h.Data.QuickAccess.Add(mail.GUID)

            ' Mail is selected at index 0 after AddItem, so DeleteItem shows Items(Math.Min(0,
            ' 0)), the one item left. It also drops Mail's GUID from QuickAccess.
            h.Window.DeleteItem(mail)

            Assert.Empty(h.Data.QuickAccess)
            Assert.Equal("TalteVik", h.Window.lstItems.SelectedItem.Title)
            Assert.DoesNotContain("Mail", h.TrayMenu)
            Assert.Equal("TalteVik", kNox.GetSettings(h.Folder).Items.Cast(Of kNoxItem).Single.Title)
        End Using
    End Sub

    <Fact>
    Public Sub InstallLeavesARemovableCopyInTheFolder()
        Using h As New Harness
            Dim target As String = Harness.NewFolder()

            ' Install copies the running executable and every .dll from the test's startup folder.
            h.Window.Install(target)

            Assert.True(IO.File.Exists(IO.Path.Combine(target, "kNox.exe")))
            Assert.True(IO.File.Exists(IO.Path.Combine(target, "System.Resources.Extensions.dll")))
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(kNoxConfig))
            Dim installed As kNoxConfig
            ' The settings are read straight from the target folder, because
            ' kNoxConfig.GetSettings is not given a folder in these tests.
            Using reader As New IO.StreamReader(IO.Path.Combine(target, "kNoxConfig.xml"))
                installed = serializer.Deserialize(reader)
            End Using
            Assert.True(installed.RemovableMedia)
            Assert.Equal(target, installed.FilePath)
            Assert.Equal(h.Data.Items(0).GUID, kNox.GetSettings(target).Items.Cast(Of kNoxItem).Single.GUID)
            ' Install changes only a clone, so the live settings keep RemovableMedia off.
            Assert.False(h.Config.RemovableMedia)
            IO.Directory.Delete(target, True)
        End Using
    End Sub

End Class
