''' <summary>
''' Builds a sample item type with one URL property and a sample item with one property and one
''' custom property, appends both to the passed kNox object's collections, then saves it.
''' </summary>
Module DeadCode
    Sub AddItem(ByRef kNox As kNox)
        Dim newTypeProperty As New kNoxItemTypeProperty()
        With newTypeProperty
            .PropertyType = "URL"
            .Title = "PROPTITLE"
            .Size = 3
        End With

        Dim newType As New kNoxItemType()
        With newType
            .TypeName = "NewType"
            .ItemTypeProperties.Add(newTypeProperty)
        End With
        kNox.ItemTypes.Add(newType)

        Dim newItem As New kNoxItem()

        Dim newProperty As New kNoxItemProperty()
        With newProperty
            .Data = "testdata"
            .Size = 2
            .Title = "TestTitle"
            .TypeProperty = "Testtype"
        End With

        With newItem
            .ItemType = "testitemtype"
            .Notes = "testnotes"
            .PasswordExpiry = Now
            .Properties.Add(newProperty)
            .Title = "ItemTitle"
        End With

        newItem.CustomProperties.Add(New kNoxItemCustomProperty("test", "me"))

        With kNox
            .Items.Add(newItem)
        End With
        ' Save is called only after both additions, so the object it is called on already holds
        ' the new type and item.
        kNox.Save("d:\download")
    End Sub

End Module
