''' <summary>
''' Checks that the first-run data, five item types and one item, comes back from Save and
''' GetSettings with the same item, type GUIDs, type property count and quick-access entry. Also
''' checks that GetSettings gives Nothing for a folder that holds no data file.
''' </summary>
Public Class DataTests

    <Fact>
    Public Sub FirstRunDataSurvivesSaveAndRead()
        Dim data As New kNox(True)
        Assert.Equal({"Web Site", "Credit Card", "Username", "Password", "Software"}, data.ItemTypes.Cast(Of kNoxItemType).Select(Function(t) t.TypeName))
        Dim item As kNoxItem = data.Items.Cast(Of kNoxItem).Single
        Assert.Equal("http://www.taltevik.com", item.Properties.Cast(Of kNoxItemProperty).Single(Function(p) p.PropertyType = kNoxItemTypeProperty.PropertyTypes.URL).Data)

        ' Without a GUID in QuickAccess, the check that QuickAccessItems resolves it to the
        ' read-back item would have nothing to test.
        data.QuickAccess.Add(item.GUID)
        Dim folder As String = Harness.NewFolder()
        data.Save(folder)
        Dim read As kNox = kNox.GetSettings(folder)

        Assert.Equal(item.GUID, read.Items.Cast(Of kNoxItem).Single.GUID)
        Assert.Equal(data.GetTypeProperties(item.ItemType).Count, read.GetTypeProperties(item.ItemType).Count)
        Assert.Equal(data.ItemTypes.Cast(Of kNoxItemType).Select(Function(t) t.GUID), read.ItemTypes.Cast(Of kNoxItemType).Select(Function(t) t.GUID))
        Assert.Equal(item.GUID, read.QuickAccessItems.Cast(Of kNoxItem).Single.GUID)
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ReadingAFolderWithoutDataGivesNothing()
        Dim folder As String = Harness.NewFolder()
        Assert.Null(kNox.GetSettings(folder))
        ' A non-recursive Delete succeeds only on an empty folder, so this also shows that
        ' GetSettings created no file.
        IO.Directory.Delete(folder)
    End Sub

End Class
