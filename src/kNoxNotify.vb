' Shows the current item in the system tray and rebuilds the tray's context menu and tooltip each
' time UpdateTray is called. The menu holds, in order: quick-access items, a copy item for each
' filled property, one item that copies all properties, browse items for URLs, and Exit. Its click
' handlers put text on the clipboard, start a URL, or switch the tray to another item. Actions
' that need the form are passed to the owner as events. Until UpdateTray first runs, the icon
' shows only the text "kNox", it has no menu, and CurrentItem is Nothing.
Option Explicit On 

Imports System.Windows.Forms

Public Class kNoxNotify

    ''' <summary>
    ''' Raised for the owner: ActivateForm on a double-click of the icon, CloseForm just before Exit
    ''' ends the application, and QuickAccess with the chosen item's title after the tray has
    ''' switched to that item.
    ''' </summary>
    Public Event ActivateForm()
    Public Event CloseForm()
    Public Event QuickAccess(ByVal kNoxItemName As String)

    ''' <summary>
    ''' The Exit item is created once and appended to every rebuilt menu, so its single Handles
    ''' clause serves all of them.
    ''' </summary>
    Private WithEvents _trayExit As MenuItem
    Private WithEvents _trayIcon As NotifyIcon
    ''' <summary>
    ''' If either this flag or _hidePassword is True, the password stays out of the tooltip;
    ''' _hidePassword changes only through the three-argument UpdateTray.
    ''' </summary>
    Private _hidePasswordInTray As Boolean
    Private _currentItem As kNoxItem
    Private _hidePassword As Boolean
    Private _kNoxOM As kNox


    'When passed in tray item and quick access item, setup controls
    Public Sub New(ByRef TrayIcon As NotifyIcon, ByVal kNoxOM As kNox)
        _trayIcon = TrayIcon
        ' Loads the icon from the resource named kNox.ico that is embedded alongside the kNox
        ' type.
        _trayIcon.Icon = New Icon(GetType(kNox), "kNox.ico")
        _trayIcon.Text = "kNox"
        _trayIcon.Visible = True
        _kNoxOM = kNoxOM

        _trayExit = New MenuItem
        With _trayExit
            .Text = "Exit"
        End With

    End Sub

    Public Property Visible() As Boolean

        Get
            Return _trayIcon.Visible
        End Get

        Set(ByVal value As Boolean)
            _trayIcon.Visible = value
        End Set

    End Property

    Public ReadOnly Property CurrentItem() As kNoxItem
        Get
            Return _currentItem
        End Get
    End Property

    Public Sub UpdateTray(ByVal CurrentItem As kNoxItem, ByVal QuickAccessItems As ArrayList, ByVal HidePassword As Boolean)
        ' Stores the hide flag and then rebuilds. The two-argument overload keeps whatever flag
        ' was stored last, which is how QuickAccessClick preserves the setting.
        _hidePassword = HidePassword
        UpdateTray(CurrentItem, QuickAccessItems)
    End Sub

    Public Sub UpdateTray(ByVal CurrentItem As kNoxItem, ByVal QuickAccessItems As ArrayList)
        ' Stored first because CreateContextMenu and CreateTrayText both read _currentItem.
        _currentItem = CurrentItem
        _trayIcon.ContextMenu = CreateContextMenu(QuickAccessItems)
        'Oops, forgot to use the NotifyIcon.Text property, so it defaulted to the application, kNox.exe.
        CreateTrayText()
    End Sub


    ''' <summary>
    ''' Builds the tooltip as "kNox", a line break and the item title. Unless passwords are hidden,
    ''' it adds a third line with the title and data of the first Password-type property.
    ''' </summary>
    Private Sub CreateTrayText()
        Dim pass As String
        If _hidePassword OrElse _hidePasswordInTray Then
            pass = ""
        Else
            For Each prop As kNoxItemProperty In _currentItem.Properties
                Select Case prop.propertyType
                    Case kNoxItemTypeProperty.PropertyTypes.Password
                        pass = prop.Title & " " & prop.Data
                        GoTo ExitFor
                End Select
            Next
        End If
ExitFor:
        ' The extra line break is added only when a password was found, so a hidden or missing
        ' password gives a two-line tooltip.
        If pass <> "" Then pass = ControlChars.Lf & pass
        pass = "kNox" & ControlChars.NewLine & _currentItem.Title & pass
        ' Keeps the tooltip within the 63 characters the tray accepts. For example, a 70-character
        ' text becomes its first 59 characters plus "...", which is 62 characters.
        If pass.Length > 63 Then
            pass = pass.Substring(0, 59)
            pass = pass & "..."
        End If
        With _trayIcon
            .Text = pass
        End With
    End Sub

    ''' <summary>
    ''' Creates a fresh menu on each call, and the order of the Add calls below is the order the
    ''' user sees.
    ''' </summary>
    Private Function CreateContextMenu(ByVal QuickAccessItems As ArrayList) As ContextMenu
        Dim kNoxCM As New ContextMenu
        Dim allPasswords As String
        Dim URLMC As New Collection

        'Quick Access
        For Each QAI As kNoxItem In QuickAccessItems
            Dim kNoxPMI As New kNoxPropertyMenuItem
            With kNoxPMI
                .Text = QAI.Title
                ' A quick-access item carries the item's GUID rather than a property value;
                ' QuickAccessClick looks the item up by it.
                .Data = QAI.GUID()
            End With
            AddHandler kNoxPMI.Click, AddressOf Me.QuickAccessClick
            kNoxCM.MenuItems.Add(kNoxPMI)
        Next

        If QuickAccessItems.Count > 0 Then kNoxCM.MenuItems.Add(New MenuItem("-"))

        ' Sorting rearranges the current item's own property list, so the copy items follow the
        ' sorter's order.
        _currentItem.Properties.Sort(New RevkNoxItemTypePropertySorter)
        For Each kNoxProperty As kNoxItemProperty In _currentItem.Properties
            'AllPasswords used to build menu item menuitem to copy all passwords to clipboard
            allPasswords = allPasswords & kNoxProperty.Title & " " & kNoxProperty.Data & ControlChars.NewLine
            ' A property with empty data gets no copy item, but it still adds its own line to the
            ' copy-all text.
            If kNoxProperty.Data <> "" Then
                Dim kNoxPMI As New kNoxPropertyMenuItem
                With kNoxPMI
                    ' Trailing colons are trimmed, so a title of "Password:" gives the menu text
                    ' "Copy Password".
                    .Text = "Copy " & kNoxProperty.Title.TrimEnd(":"c)
                    .Title = kNoxProperty.Title.TrimEnd(":"c)
                    .Data = kNoxProperty.Data
                End With
                AddHandler kNoxPMI.Click, AddressOf Me.MenuClick
                kNoxCM.MenuItems.Add(kNoxPMI)
            End If
            ' URL properties are collected during the same pass but added later, so they appear
            ' after the copy-all item.
            If kNoxProperty.PropertyType = kNoxItemTypeProperty.PropertyTypes.URL AndAlso kNoxProperty.Data <> "" Then
                URLMC.Add(kNoxProperty)
            End If
        Next

        'AllPasswords used to build menu item menuitem to copy all passwords to clipboard
        Dim kNoxAllPasswordsMI As New kNoxPropertyMenuItem
        With kNoxAllPasswordsMI
            .Text = "Copy " & _currentItem.Title
            ' Holds one "Title Data" line per property. For example, "User:"/"bob" and
            ' "Password:"/"pw" give "User: bob" and "Password: pw", each followed by a line break.
            .Data = allPasswords
        End With
        AddHandler kNoxAllPasswordsMI.Click, AddressOf Me.MenuClick
        kNoxCM.MenuItems.Add(kNoxAllPasswordsMI)

        'Build out menu items for URLMC
        If URLMC.Count > 0 Then
            kNoxCM.MenuItems.Add(New MenuItem("-"))
            For Each URLProp As kNoxItemProperty In URLMC
                Dim kNoxPMI As New kNoxPropertyMenuItem
                With kNoxPMI
                    .Text = "Browse To " & URLProp.Title.TrimEnd(":"c)
                    .Title = URLProp.Title.TrimEnd(":"c)
                    .Data = URLProp.Data
                End With
                AddHandler kNoxPMI.Click, AddressOf Me.BrowseSite
                kNoxCM.MenuItems.Add(kNoxPMI)
            Next
        End If

        kNoxCM.MenuItems.Add(New MenuItem("-"))
        kNoxCM.MenuItems.Add(_trayExit)

        Return kNoxCM

    End Function

    Public Property HidePasswordInTray() As Boolean
        Get
            Return _hidePasswordInTray
        End Get
        Set(ByVal value As Boolean)
            _hidePasswordInTray = value
        End Set
    End Property

#Region " Tray Specific "
    Private Sub _trayExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _trayExit.Click
        ' CloseForm is raised first so the owner's handlers run before the application is told to
        ' exit.
        RaiseEvent CloseForm()
        Application.Exit()
    End Sub

    Private Sub MenuClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Serves both the single copy items and the copy-all item: whatever string the clicked
        ' item carries goes to the clipboard.
        Clipboard.SetDataObject(sender.Data)
    End Sub

    Private Sub BrowseSite(ByVal sender As Object, ByVal e As EventArgs)
        ' Passing the URL to Process.Start opens it with the shell's default handler.
        If sender.data <> "" Then System.Diagnostics.Process.Start(sender.data)
    End Sub

    Private Sub QuickAccessClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim kNoxItem As kNoxItem = _kNoxOM.GetkNoxItemFromGUID(sender.data)
        ' Uses the two-argument overload so the current hide setting is kept. The event follows,
        ' so listeners see the tray already on the new item.
        UpdateTray(kNoxItem, _kNoxOM.QuickAccessItems)
        RaiseEvent QuickAccess(kNoxItem.Title)
    End Sub

    Private Sub _trayIcon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _trayIcon.DoubleClick
        RaiseEvent ActivateForm()
    End Sub

#End Region

End Class
