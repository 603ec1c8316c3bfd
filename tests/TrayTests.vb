''' <summary>
''' Tests kNoxNotify, which fills a NotifyIcon's tooltip text and context menu from a kNox data set.
''' xUnit builds a new instance for each test, so the constructor sets the first item's password to
''' "pw" afresh every time, and Dispose releases the tray icon afterwards.
''' </summary>
Public Class TrayTests
    Implements IDisposable

    Private ReadOnly _data As New kNox(True)
    Private ReadOnly _tray As New NotifyIcon
    Private ReadOnly _notify As kNoxNotify
    ''' <summary>
    ''' Field initializers run in declaration order, so _data exists before its first item is taken.
    ''' </summary>
    Private ReadOnly _item As kNoxItem = _data.Items(0)

    Public Sub New()
        _notify = New kNoxNotify(_tray, _data)
        ' Single throws unless exactly one property has this title.
        _item.Properties.Cast(Of kNoxItemProperty).Single(Function(p) p.Title = "Password:").Data = "pw"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _tray.Dispose()
    End Sub

    <Fact>
    Public Sub TrayTextShowsThePasswordOnlyWhenNotHidden()
        ' With True the password line is left out; with False it follows after a bare vbLf.
        _notify.UpdateTray(_item, _data.QuickAccessItems, True)
        Assert.Equal("kNox" & vbCrLf & "TalteVik", _tray.Text)

        _notify.UpdateTray(_item, _data.QuickAccessItems, False)
        Assert.Equal("kNox" & vbCrLf & "TalteVik" & vbLf & "Password: pw", _tray.Text)

        ' The two-argument call falls back to HidePasswordInTray.
        _notify.HidePasswordInTray = True
        _notify.UpdateTray(_item, _data.QuickAccessItems)
        Assert.Equal("kNox" & vbCrLf & "TalteVik", _tray.Text)
    End Sub

    <Fact>
    Public Sub LongTrayTextIsCut()
        _item.Title = New String("x"c, 70)
        _notify.UpdateTray(_item, _data.QuickAccessItems, True)
        ' 4 + 2 + 70 = 76 characters, cut to 59 plus "...", giving 62.
        Assert.Equal(("kNox" & vbCrLf & _item.Title).Substring(0, 59) & "...", _tray.Text)
    End Sub

    <Fact>
    Public Sub MenuListsQuickAccessCopiesAndBrowseInOrder()
        Dim mail As New kNoxItem With {.Title = "Mail"}
        _data.Items.Add(mail)
        ' The item goes into Items and its GUID into QuickAccess, so it becomes the first menu
        ' entry.
        _data.QuickAccess.Add(mail.GUID)

        _notify.UpdateTray(_item, _data.QuickAccessItems, True)

        Dim menu As List(Of MenuItem) = _tray.ContextMenu.MenuItems.Cast(Of MenuItem).ToList
        Assert.Equal({"Mail", "-", "Copy Password", "Copy Web Site", "Copy TalteVik", "-", "Browse To Web Site", "-", "Exit"}, menu.Select(Function(m) m.Text))
        Assert.Equal("pw", CType(menu(2), kNoxPropertyMenuItem).Data)
        ' The item-title entry carries every property as "Title: value" plus CRLF, with empty
        ' values left blank.
        Assert.Equal("Product ID: " & vbCrLf & "Username: " & vbCrLf & "Password: pw" & vbCrLf & "Web Site: http://www.taltevik.com" & vbCrLf, CType(menu(4), kNoxPropertyMenuItem).Data)
    End Sub

End Class
