Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Entry point class encapsulating settings
''' </summary>
<Serializable(), XmlRoot("kNox", IsNullable:=False, Namespace:="http://www.taltevik.com")> _
Public Class kNox
    ''' <summary>
    ''' Backing list for Items, holding kNoxItem objects. After the parameterless constructor it
    ''' stays Nothing until deserialization assigns it through the property setter.
    ''' </summary>
    Dim _items As ArrayList
    Dim _itemTypes As ArrayList
    Dim _quickAccess As ArrayList

    ''' <summary>
    ''' Filename begins with a backslash so it can be appended straight to a folder path with no
    ''' separator; for example, a DataPath of "C:\Data" gives "C:\Data\kNox.xml".
    ''' </summary>
    <XmlIgnore()> _
    Public Const Filename As String = "\kNox.xml"
    <XmlIgnore()> _
    Public Const BackupFileName As String = "\kNox.BAK"

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor. The three lists are left unset here
    ''' because the serializer supplies them from the file.
    ''' </summary>
    Sub New()
        'nothing for serialiser
    End Sub

    ''' <summary>
    ''' The lists must exist before SetFirstRun runs, because it adds straight into ItemTypes and
    ''' Items. With FirstRun False the object starts with three empty lists.
    ''' </summary>
    Sub New(ByVal FirstRun As Boolean)
        _items = New ArrayList
        _itemTypes = New ArrayList
        _quickAccess = New ArrayList

        If FirstRun Then
            SetFirstRun()
        End If

    End Sub

    ''' <summary>
    ''' Items managed by this application
    ''' </summary>
    <XmlArray("kNoxItems"), XmlArrayItem(GetType(kNoxItem))> _
    Public Property Items() As ArrayList
        Get
            Return _items
        End Get
        Set(ByVal Value As ArrayList)
            _items = Value
        End Set
    End Property

    ''' <summary>
    ''' Item types managed by this application
    ''' </summary>
    <XmlArray("ItemTypes"), XmlArrayItem(GetType(kNoxItemType))> _
    Public Property ItemTypes() As ArrayList
        Get
            Return _itemTypes
        End Get
        Set(ByVal Value As ArrayList)
            _itemTypes = Value
        End Set
    End Property

    ''' <summary>
    ''' Contains the GUIDs for the quick access items
    ''' </summary>
    <XmlArray("QuickAccess"), XmlArrayItem(GetType(String))> _
    Public Property QuickAccess() As ArrayList
        Get
            Return _quickAccess
        End Get
        Set(ByVal Value As ArrayList)
            _quickAccess = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every read as a new list that is not persisted. Each GUID in _quickAccess is
    ''' resolved by a linear search. A GUID with no matching item adds Nothing, so the result always
    ''' has as many entries as _quickAccess, and some of them may be Nothing.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property QuickAccessItems() As ArrayList
        Get
            Dim strGUID As String
            Dim kNoxItems As New ArrayList

            For Each strGUID In _quickAccess
                kNoxItems.Add(Me.GetkNoxItemFromGUID(strGUID))
            Next

            Return kNoxItems
        End Get
    End Property

    ''' <summary>
    ''' Returns the first type whose GUID matches. The type's own live list is returned, so changes
    ''' made through it alter that type. Returns Nothing when no type matches.
    ''' </summary>
    Public Function GetTypeProperties(ByVal TypeGUID As String) As ArrayList
        Dim lItemType As kNoxItemType

        For Each lItemType In _itemTypes
            If lItemType.GUID = TypeGUID Then
                Return lItemType.ItemTypeProperties
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Loads the settings file from Datapath. Only FileNotFoundException is treated as a first run
    ''' and turned into Nothing. Any other failure, such as a malformed file or a missing folder,
    ''' propagates to the caller.
    ''' </summary>
    Public Shared Function GetSettings(ByVal Datapath As String) As kNox

        Dim SettingsFile As String = Datapath & Filename

        Try
            'create the XmlSerializer and fire the file
            Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(kNox))
            Using settings As New StreamReader(SettingsFile)
                ' Assigning to the function name sets the return value. Using closes the reader
                ' even if Deserialize throws.
                GetSettings = mySerializer.Deserialize(settings)
            End Using
        Catch ex As FileNotFoundException
            'first run
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Saves current setting objeect tot eh passed datapath file
    ''' </summary>
    Public Function Save(ByVal DataPath As String) As Boolean

        ' Directory.CreateDirectory does nothing if the folder already exists. Save always returns
        ' True; a write failure surfaces as an exception rather than a False result.
        Dim SettingsFile As String = DataPath & kNox.Filename
        Directory.CreateDirectory(DataPath)

        'serialise 
        Dim mySerializer As New XmlSerializer(GetType(kNox))
        ' This StreamWriter constructor overwrites any existing settings file, so each save
        ' replaces the whole document with the current state.
        Dim saveSettings As New StreamWriter(SettingsFile)
        mySerializer.Serialize(saveSettings, Me)
        saveSettings.Close()

        Save = True

    End Function

    ''' <summary>
    ''' Linear search over Items that returns the first item with an equal GUID string, or Nothing
    ''' if none matches. QuickAccessItems relies on this Nothing result.
    ''' </summary>
    Public Function GetkNoxItemFromGUID(ByVal guid As String) As kNoxItem
        For Each nxItem As kNoxItem In Items
            If nxItem.GUID = guid Then
                Return nxItem
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Firstrun settings entry
    ''' </summary>
    ''' <remarks>This Function populates the data structure with defaults</remarks>
    Private Sub SetFirstRun()

        'defaults

        ' Setup base types
        ' - Website/username/password
        ' - Password only
        ' - Software 
        ' - credit card
        Dim itemType As New kNoxItemType
        ' Each new kNoxItemType gets a fresh GUID from its field initializer. Every setter used
        ' below also marks the type properties dirty, while IsNew stays True.
        With itemType
            .IsDefaultType = True
            .TypeName = "Web Site"

        End With

        ' SortOrder sets display position independently of insertion order. Here the properties
        ' are added as URL (2), Password (1), Username (0), so sorting ascending by SortOrder
        ' shows Username, Password, Web Site.
        Dim itemTypeProperty As New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.URL
            .Title = "Web Site"
            .SortOrder = 2
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.Password
            .Title = "Password"
            .SortOrder = 1
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Username"
            .SortOrder = 0
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        ItemTypes.Add(itemType)

        ' Credit Card is the only default type created with IsDefaultType False. All six of its
        ' fields are plain SingleLine text, numbered 0 to 5 in the order they are added.
        itemType = New kNoxItemType
        With itemType
            .IsDefaultType = False
            .TypeName = "Credit Card"
        End With

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Name on Card"
            .SortOrder = 0
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)


        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Card Number"
            .SortOrder = 1
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)


        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Expiry From"
            .SortOrder = 2
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)


        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Expiry To"
            .SortOrder = 3
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)


        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Security Code"
            .SortOrder = 4
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Bank Name"
            .SortOrder = 5
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        ItemTypes.Add(itemType)

        itemType = New kNoxItemType
        With itemType
            .IsDefaultType = True
            .TypeName = "Username"

        End With

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.Password
            .Title = "Password"
            .SortOrder = 1
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Username"
            .SortOrder = 0
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        ItemTypes.Add(itemType)

        itemType = New kNoxItemType
        With itemType
            .IsDefaultType = True
            .TypeName = "Password"

        End With

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.Password
            .Title = "Password"
            .SortOrder = 0
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        ItemTypes.Add(itemType)
        ' The Software type is built last, so itemType still refers to it when the sample item is
        ' created below.
        itemType = New kNoxItemType
        With itemType
            .IsDefaultType = True
            .TypeName = "Software"

        End With

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.URL
            .Title = "Web Site"
            .SortOrder = 3
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)


        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.Password
            .Title = "Password"
            .SortOrder = 2
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)

        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Username"
            .SortOrder = 1
        End With
        itemType.ItemTypeProperties.Add(itemTypeProperty)
        itemTypeProperty = New kNoxItemTypeProperty
        With itemTypeProperty
            .PropertyType = TalteVik.kNoxItemTypeProperty.PropertyTypes.SingleLine
            .Title = "Product ID"
            .SortOrder = 0
        End With

        'add in product key to software

        itemType.ItemTypeProperties.Add(itemTypeProperty)

        ' From here on, itemType refers to the Software type, and the sample item takes its GUID
        ' and its property template.
        ItemTypes.Add(itemType)

        'Items
        Dim nItem As New kNoxItem


        With nItem
            .ItemType = itemType.GUID.ToString
            .Notes = ""
            .Title = "TalteVik"

            ' ToItemProperties creates one fresh kNoxItemProperty per type property, each linked
            ' back to its type property's GUID, with empty Data.
            .Properties = itemType.ToItemProperties
        End With

        ' Only URL-typed properties receive data. The Software type has exactly one, Web Site, so
        ' a single property is filled and the others stay empty strings.
        For Each itemProperty As kNoxItemProperty In nItem.Properties
            Select Case itemProperty.PropertyType
                Case kNoxItemTypeProperty.PropertyTypes.URL
                    itemProperty.Data = "http://www.taltevik.com"
            End Select
        Next

        Items.Add(nItem)

    End Sub


End Class

''' <summary>
''' Entry point class encapsulating the configuration file
''' </summary>
<Serializable()> _
<XmlRoot("kNoxConfig", IsNullable:=False, Namespace:="http://www.taltevik.com")> _
Public Class kNoxConfig
    Implements ICloneable
    ' Application settings
    ' General
    ' - start minimised
    ' - hide password in tray
    Const configFileName As String = "\kNoxConfig.xml"

    ''' <summary>
    ''' Plain value and string fields. This makes the MemberwiseClone in Clone produce an
    ''' independent copy, because strings are immutable.
    ''' </summary>
    Dim _minimise As Boolean
    Dim _hidePassword As Boolean, _hidePasswordInTray As Boolean
    Dim _filePath As String
    Dim _defaultType As String
    Dim _removableMedia As Boolean

    ''' <summary>
    ''' Required by XmlSerializer. Without SetFirstRun, every field keeps its default of False or
    ''' Nothing.
    ''' </summary>
    Sub New()
        'nothing for serialiser
    End Sub

    Sub New(ByVal FirstRun As Boolean)

        If FirstRun Then
            SetFirstRun()
        End If

    End Sub

    <XmlElement("FilePath", GetType(String))> _
    Public Property FilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property


    <XmlElement("Minimise", GetType(Boolean))> _
    Public Property Minimise() As Boolean
        Get
            Return _minimise
        End Get
        Set(ByVal Value As Boolean)
            _minimise = Value
        End Set
    End Property

    <XmlElement("HidePassword", GetType(Boolean))> _
    Public Property HidePassword() As Boolean
        Get
            Return _hidePassword
        End Get
        Set(ByVal Value As Boolean)
            _hidePassword = Value
        End Set
    End Property

    <XmlElement("HidePasswordInTray", GetType(Boolean))> _
    Public Property HidePasswordInTray() As Boolean
        Get
            Return _hidePasswordInTray
        End Get
        Set(ByVal Value As Boolean)
            _hidePasswordInTray = Value
        End Set
    End Property

    ''' <summary>
    ''' Default Item Type for new items
    ''' </summary>
    <XmlElement("DefaultType", GetType(String))> _
    Public Property DefaultType() As String
        Get
            Return _defaultType
        End Get
        Set(ByVal Value As String)
            _defaultType = Value
        End Set
    End Property


    ''' <summary>
    ''' When True, GetSettings replaces the stored FilePath with the executable's folder on every
    ''' load, so the data follows the program's location.
    ''' </summary>
    <XmlElement("RemovableMedia", GetType(Boolean))> _
    Public Property RemovableMedia() As Boolean
        Get
            Return _removableMedia
        End Get
        Set(ByVal Value As Boolean)
            _removableMedia = Value
        End Set
    End Property

    ''' <summary>
    ''' The configuration is always read from the executable's folder, not from FilePath. A missing
    ''' file returns Nothing, which signals a first run; other read or parse errors propagate.
    ''' </summary>
    Public Shared Function GetSettings() As kNoxConfig
        Dim KnConfigFile As String = GetConfigPath() & configFileName

        Try
            'create the XmlSerializer and fire the file
            Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(kNoxConfig))
            Dim Config As kNoxConfig
            Using settings As New StreamReader(KnConfigFile)
                Config = mySerializer.Deserialize(settings)
            End Using

            ' This override happens after deserialization, so a FilePath saved on another machine
            ' or drive is discarded in removable mode.
            If Config.RemovableMedia Then
                'use current location as filepath
                Config.FilePath = GetConfigPath()
            End If

            Return Config
        Catch fileNot As FileNotFoundException
            'first run
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Cuts ProductName plus 5 characters, a backslash and ".exe", off the end of the executable
    ''' path. For example, "C:\Apps\kNox.exe" (16 characters) with ProductName "kNox" keeps the
    ''' first 7 characters, giving "C:\Apps". This gives the folder only when the file name is the
    ''' product name followed by ".exe".
    ''' </summary>
    Public Shared Function GetConfigPath() As String
        Return Application.ExecutablePath.Substring(0, Application.ExecutablePath.Length - (Application.ProductName.Length + 5))
    End Function

    ''' <summary>
    ''' Ensures the folder exists, then delegates to the overload. The overload itself does not
    ''' create folders.
    ''' </summary>
    Public Function Save() As Boolean
        Dim ConfigPath As String = GetConfigPath()

        Directory.CreateDirectory(ConfigPath)

        Return Save(ConfigPath)

    End Function

    ''' <summary>
    ''' Overwrites kNoxConfig.xml inside ConfigPath and returns True. Failures throw rather than
    ''' returning False.
    ''' </summary>
    Public Function Save(ByVal ConfigPath As String) As Boolean
        'serialise 
        Dim mySerializer As New XmlSerializer(GetType(kNoxConfig))
        Dim saveSettings As New StreamWriter(ConfigPath & configFileName)
        mySerializer.Serialize(saveSettings, Me)
        saveSettings.Close()

        Return True
    End Function

    ''' <summary>
    ''' A shallow copy is enough here because every field is a Boolean or a String.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone
    End Function

#Region "First Run Setup"

    ''' <summary>
    ''' Passwords start hidden both in the main view and in the tray. FilePath starts at the
    ''' executable's folder.
    ''' </summary>
    Private Sub SetFirstRun()
        'configuration settings for firstrun
        '  - assign filepath

        Me.FilePath = GetConfigPath()
        Me.HidePassword = True
        Me.HidePasswordInTray = True
        Me.Minimise = False
        Me.RemovableMedia = False

    End Sub

#End Region

End Class


''' <summary>
''' kNoX Item
''' </summary>
<Serializable()> _
Public Class kNoxItem
    ''' <summary>
    ''' Every new item gets its own GUID. Deserialization overwrites it through the GUID setter, so
    ''' the identity is preserved across saves.
    ''' </summary>
    Dim _guid As String = System.Guid.NewGuid().ToString
    ''' <summary>
    ''' If never set, _passwordExpiry holds DateTime.MinValue.
    ''' </summary>
    Dim _title As String, _passwordExpiry As DateTime
    Dim _itemType As String, _notes As String
    ''' <summary>
    ''' Both lists are created at construction, so a new item never has Nothing for Properties or
    ''' CustomProperties unless a caller assigns it.
    ''' </summary>
    Dim _properties As New ArrayList
    Dim _customProperties As New ArrayList

    Sub New()
    End Sub

    ''' <summary>
    ''' Mamaged to primary key the item
    ''' </summary>
    <XmlElement("GUID", GetType(String))> _
    Public Property GUID() As String
        Get
            Return _guid
        End Get
        Set(ByVal Value As String)
            _guid = Value
        End Set
    End Property

    ''' <summary>
    ''' Properties recoded against the item
    ''' </summary>
    ''' <remarks>Type properties are kNoxItemProperties that contain data</remarks>
    <XmlArray("Properties"), XmlArrayItem(GetType(kNoxItemProperty))> _
    Public Property Properties() As ArrayList
        Get
            Return _properties
        End Get
        Set(ByVal Value As ArrayList)
            _properties = Value
        End Set
    End Property


    <XmlElement("Title", GetType(String))> _
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property

    ''' <summary>
    ''' Social expiry date, used as an aid to users and ignored by the system
    ''' </summary>
    ''' <remarks>Password Expiry</remarks>
    <XmlElement("PasswordExpiry", GetType(DateTime))> _
    Public Property PasswordExpiry() As DateTime
        Get
            Return _passwordExpiry
        End Get
        Set(ByVal Value As DateTime)
            _passwordExpiry = Value
        End Set
    End Property

    ''' <summary>
    ''' GUID of String Identifier of kNoxItemType
    ''' </summary>
    <XmlElement("ItemType", GetType(String))> _
    Public Property ItemType() As String
        Get
            Return _itemType
        End Get
        Set(ByVal Value As String)
            _itemType = Value
        End Set
    End Property

    <XmlElement("Notes", GetType(String))> _
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal Value As String)
            _notes = Value
        End Set
    End Property

    <XmlArray("CustomProperties"), XmlArrayItem(GetType(kNoxItemCustomProperty))> _
    Public Property CustomProperties() As ArrayList
        Get
            Return _customProperties
        End Get
        Set(ByVal Value As ArrayList)
            _customProperties = Value
        End Set
    End Property

#Region "Custom Functions"

    ''' <summary>
    ''' Pushes layout changes from a type property into this item's data. It matches on the item
    ''' property's TypeProperty link, not its own GUID, and copies only SortOrder, Size and Title.
    ''' Data and PropertyType are left alone. Returns False when the item has no property created
    ''' from that type property. Because the Title getter appends a colon, "Username" is stored as
    ''' "Username:".
    ''' </summary>
    Public Function UpdateProperty(ByVal TypeProperty As kNoxItemTypeProperty) As Boolean
        For Each ipt As kNoxItemProperty In _properties
            If ipt.TypeProperty = TypeProperty.GUID Then
                With ipt
                    .SortOrder = TypeProperty.SortOrder
                    .Size = TypeProperty.Size
                    .Title = TypeProperty.Title
                End With
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes an edited text box value back into Data. Unlike the other overload, this one matches
    ''' the text box GUID against the item property's own GUID. Only the first match is updated.
    ''' </summary>
    Public Function UpdateProperty(ByVal ItemProperty As kNoxTextBox) As Boolean
        Dim ipt As kNoxItemProperty
        For Each ipt In _properties
            If ipt.GUID = ItemProperty.GUID Then
                ipt.Data = ItemProperty.Text
                Return True
            End If
        Next
        Return False
    End Function
#End Region

End Class


''' <summary>
''' Orders items by Title, ascending, using culture-sensitive String.Compare. The casts to items are
''' late-bound, and a Nothing title sorts before any text.
''' </summary>
Public Class kNoxItemsSorter
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim str1 As String = x.Title
        Dim str2 As String = y.Title
        Return String.Compare(str1, str2)
    End Function

End Class

''' <summary>
''' Additional custom freehand property title and value
''' </summary>
<Serializable()> _
Public Class kNoxItemCustomProperty
    Dim _propertyTitle As String, _propertyValue As String

    Sub New()
        'nothing for serialiser
    End Sub

    ''' <summary>
    ''' Convenience constructor for creating a title and value pair in one step. The parameterless
    ''' one is kept for XmlSerializer.
    ''' </summary>
    Sub New(ByVal Title As String, ByVal Value As String)
        _propertyTitle = Title
        _propertyValue = Value
    End Sub

    <XmlElement("Title", GetType(String))> _
    Public Property Title() As String
        Get
            Return _propertyTitle
        End Get
        Set(ByVal Value As String)
            _propertyTitle = Value
        End Set
    End Property
    <XmlElement("Value", GetType(String))> _
    Public Property Value() As String
        Get
            Return _propertyValue
        End Get
        Set(ByVal Value As String)
            _propertyValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a display line by padding "Title:" to 40 characters, then adding a tab and the value.
    ''' For example, "PIN" becomes "PIN:" plus 36 spaces, a tab and the value. PadRight never
    ''' truncates, so longer titles push the tab further right.
    ''' </summary>
    Public ReadOnly Property DisplayMember() As String
        Get
            Dim sTitle As String = Title & ":"

            sTitle = sTitle.PadRight(40)

            Return sTitle & vbTab & Value
        End Get
    End Property

End Class


''' <summary>
''' Data specific to an Item
''' </summary>
<Serializable()> _
Public Class kNoxItemProperty
    Inherits kNoxItemTypeProperty


    ''' <summary>
    ''' An item property inherits its own GUID, Title, SortOrder and other fields from the type
    ''' property. _typeProperty holds the GUID of the type property it was created from, which
    ''' UpdateProperty uses to match them.
    ''' </summary>
    Dim _typeProperty As String
    Dim _data As String

    Sub New()
    End Sub

    ''' <summary>
    ''' Unique GUID identifier of the typeproperty to which this item belongs
    ''' </summary>
    <XmlElement("TypeProperty", GetType(String))> _
    Public Property TypeProperty() As String
        Get
            Return _typeProperty
        End Get
        Set(ByVal Value As String)
            _typeProperty = Value
        End Set
    End Property

    <XmlElement("Data", GetType(String))> _
    Public Property Data() As String
        Get
            Return _data
        End Get
        Set(ByVal Value As String)
            _data = Value
        End Set
    End Property


End Class

''' <summary>
''' Data Type for Info Manager Item
''' </summary>
''' <remarks>Password/Username/Website</remarks>
<Serializable()> _
Public Class kNoxItemType
    Implements ICloneable

    ''' <summary>
    ''' The type's identity. Clone copies it, so a clone and its original share the same GUID.
    ''' </summary>
    Dim _guid As String = System.Guid.NewGuid().ToString
    Dim _typeName As String
    Dim _typeProperties As New ArrayList
    Dim _defaultType As Boolean


    ''' <summary>
    ''' Unique Identifier for a particular type
    ''' </summary>
    <XmlElement("guid", GetType(String))> _
    Public Property GUID() As String
        Get
            Return _guid
        End Get
        Set(ByVal Value As String)
            _guid = Value
        End Set
    End Property

    <XmlElement("TypeName", GetType(String))> _
    Public Property TypeName() As String
        Get
            Return _typeName
        End Get
        Set(ByVal Value As String)
            _typeName = Value
        End Set
    End Property

    ''' <summary>
    ''' Item Data
    ''' </summary>
    <XmlArray("TypeProperties"), XmlArrayItem(GetType(kNoxItemTypeProperty))> _
    Public Property ItemTypeProperties() As ArrayList
        Get
            Return _typeProperties
        End Get
        Set(ByVal Value As ArrayList)
            _typeProperties = Value
        End Set
    End Property

    ''' <summary>
    ''' Whether this type is default, and any unrecognised item types are automatically assigned to this type
    ''' </summary>
    <XmlElement("IsDefaultType", GetType(Boolean))> _
    Public Property IsDefaultType() As Boolean
        Get
            Return _defaultType
        End Get
        Set(ByVal Value As Boolean)
            _defaultType = Value
        End Set
    End Property


    ''' <summary>
    ''' Converts a collection of kNoxItemTypeProperty to kNoxItemProperty, 
    ''' that can be assigned to the Properties collection of a kNoxItem
    ''' </summary>
    Public Function ToItemProperties() As ArrayList
        ' Builds the list one to one, in the same order as ItemTypeProperties. Each result carries
        ' the template's title (with its colon), size, kind and order, and has empty Data.
        ToItemProperties = New ArrayList
        For Each itp As kNoxItemTypeProperty In ItemTypeProperties
            ToItemProperties.Add(itp.TokNoxItemProperty)
        Next
    End Function

    ''' <summary>
    ''' Produces a deep copy. The clone keeps this type's GUID instead of its own initializer value,
    ''' and every type property is cloned with its dirty and new flags cleared. This lets the copy
    ''' be edited and compared without touching the original list.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim newType As New kNoxItemType
        With newType
            .GUID = GUID
            .TypeName = TypeName
            .IsDefaultType = IsDefaultType
        End With

        For Each itemTypeP As kNoxItemTypeProperty In ItemTypeProperties
            newType.ItemTypeProperties.Add(itemTypeP.Clone)
        Next

        Return newType
    End Function

    ''' <summary>
    ''' Reoders a type property
    ''' </summary>
    ''' <param name="PosTypeProperty">TypeProperty that is being moved</param>
    ''' <param name="NewPos">New position for the moved type property</param>
    ''' <returns>Boolean</returns>
    Public Function SetPosition(ByRef PosTypeProperty As kNoxItemTypeProperty, ByVal NewPos As Integer) As Boolean
        ' Moves one property to NewPos and shifts the properties in between by one, so the
        ' SortOrder values stay contiguous. For example, with orders 0,1,2,3, moving the property
        ' at 1 to 3 decrements the properties at 2 and 3 to 1 and 2, and the moved one becomes 3.
        ' Every changed SortOrder marks its property dirty.
        Dim thistp As kNoxItemTypeProperty
        Dim OldIndex As Integer

        ' Negative positions are rejected before anything changes.
        If NewPos < 0 Then Return False

        ' IndexOf uses the default Equals, which is reference equality here. A property not in
        ' this list gives -1, and Item then throws ArgumentOutOfRangeException.
        thistp = _typeProperties.Item(_typeProperties.IndexOf(PosTypeProperty))
        ' OldIndex is the property's current SortOrder, not its position in the list.
        OldIndex = thistp.SortOrder

        For Each thisTypeProperty As kNoxItemTypeProperty In _typeProperties
            If ReferenceEquals(thisTypeProperty, PosTypeProperty) Then
                thisTypeProperty.SortOrder = NewPos
            Else
                ' When NewPos equals OldIndex, the Else branch runs with an empty range, so only
                ' the moved property is touched.
                If NewPos > OldIndex Then
                    If thisTypeProperty.SortOrder > OldIndex And thisTypeProperty.SortOrder <= NewPos Then
                        thisTypeProperty.SortOrder -= 1
                    End If
                Else
                    ' Moving up, for example from 3 to 0, increments every property whose order is
                    ' in 0..2 to make room.
                    If thisTypeProperty.SortOrder >= NewPos And thisTypeProperty.SortOrder < OldIndex Then
                        thisTypeProperty.SortOrder += 1
                    End If
                End If
            End If
        Next

        Return True
    End Function

#Region "Defered Updates"

    ''' <summary>
    ''' Returns a collection of properties that have been modified
    ''' </summary>
    Public Function GetDirtyProperties() As ArrayList
        ' Collects properties whose IsDirty flag is set, in list order, into a new list. Any
        ' setter call sets that flag, even one that assigns an unchanged value.
        Dim itp As kNoxItemTypeProperty
        GetDirtyProperties = New ArrayList
        For Each itp In _typeProperties
            If itp.IsDirty Then
                GetDirtyProperties.Add(itp)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns a collection of properties are new
    ''' </summary>
    Public Function GetNewProperties() As ArrayList
        ' Collects properties whose IsNew flag is still True. Clone clears it, and new properties
        ' start with it set.
        Dim itp As kNoxItemTypeProperty

        GetNewProperties = New ArrayList
        For Each itp In _typeProperties
            If itp.IsNew Then
                GetNewProperties.Add(itp)
            End If
        Next
    End Function

#End Region


End Class

''' <summary>
''' Generic Property Description
''' </summary>
<Serializable()> _
Public Class kNoxItemTypeProperty
    Implements ICloneable

    Dim _guid As String = System.Guid.NewGuid().ToString
    Dim _title As String
    Dim _size As Integer
    Dim _propertyType As PropertyTypes
    Dim _sortOrder As Integer
    ' Dirty property flag
    ' A dirty property indicates that the kNoxItemTypeproperty has been modified.
    Dim _isDirty As Boolean
    ' Added flag to enable undo to test if the typeproperty has been added or not. 
    ' If true undo removes, if false it resets the flag. Ipso Facto, on first add the default is set to true.
    Dim _isNew As Boolean = True

    ''' <summary>
    ''' Values are not contiguous, and 2 is not defined. XmlSerializer writes enum members by name,
    ''' so renaming a member breaks existing files.
    ''' </summary>
    Public Enum PropertyTypes
        SingleLine = 0
        MultiLine = 1
        URL = 3
        Password = 4
    End Enum

    Sub New()
    End Sub

    ''' <summary>
    ''' Unique Identifier for a particular type
    ''' </summary>
    <XmlElement("guid", GetType(String))> _
    Public Property GUID() As String
        Get
            Return _guid
        End Get
        Set(ByVal Value As String)
            _guid = Value
        End Set
    End Property

    ''' <remarks>Colon usage</remarks>
    <XmlElement("Title", GetType(String))> _
    Public Property Title() As String
        Get
            ' Appends a colon unless the title already ends with one; for example, "Password"
            ' reads back as "Password:". For an empty title, LastIndexOf returns -1, which equals
            ' Length - 1, so "" is returned without a colon.
            If _title.LastIndexOf(":") <> _title.Length - 1 Then
                Return _title & ":"
            End If
            Return _title
        End Get
        Set(ByVal Value As String)
            ' Every assignment marks the property dirty, whether or not the value changes. This
            ' includes assignments XmlSerializer makes while loading a file.
            _isDirty = True
            _title = Value
        End Set
    End Property
    ''' <summary>
    ''' Size in
    ''' </summary>
    ''' <remarks>All this justs tells us is how many npotepad lines the text can take up, mostly 1 (No multiline description support)</remarks>
    <XmlElement("Size", GetType(Integer))> _
    Public Property Size() As Integer
        Get
            Return _size
        End Get
        Set(ByVal Value As Integer)
            _isDirty = True
            _size = Value
        End Set
    End Property

    <XmlElement("PropertyType", GetType(PropertyTypes))> _
    Public Property PropertyType() As PropertyTypes
        Get
            Return _propertyType
        End Get
        Set(ByVal Value As PropertyTypes)
            _isDirty = True
            _propertyType = Value
        End Set
    End Property

    <XmlElement("SortOrder", GetType(Integer))> _
    Public Property SortOrder() As Integer
        Get
            Return _sortOrder
        End Get
        Set(ByVal Value As Integer)
            _isDirty = True
            _sortOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' Neither flag is written to XML. Since the serializer assigns through the dirty-marking
    ''' setters, and _isNew starts True, properties loaded from a file come back dirty and new
    ''' unless a caller resets the flags.
    ''' </summary>
    <XmlIgnore()> _
    Public Property IsDirty() As Boolean
        Get
            Return _isDirty
        End Get
        Set(ByVal Value As Boolean)
            _isDirty = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IsNew() As Boolean
        Get
            Return _isNew
        End Get
        Set(ByVal Value As Boolean)
            _isNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the raw field and trims colons from both ends. For example, "Password:" of kind
    ''' Password gives "Password (Password) ", with a trailing space.
    ''' </summary>
    Public ReadOnly Property DisplayMember()
        Get
            Return _title.Trim(":") & " (" & _propertyType.ToString & ") "
        End Get
    End Property

    ''' <summary>
    ''' Creates the data-bearing counterpart of this template. It gets its own fresh GUID, is linked
    ''' back through TypeProperty, and reads Title through the getter, so the colon is included.
    ''' </summary>
    Public Function TokNoxItemProperty() As kNoxItemProperty
        TokNoxItemProperty = New kNoxItemProperty
        With TokNoxItemProperty
            .PropertyType = PropertyType
            .Size = Size
            .Title = Title
            .TypeProperty = GUID
            .Data = ""
            .SortOrder = SortOrder
        End With
    End Function

    ''' <summary>
    ''' The shallow copy keeps the same GUID and values. Because the copy starts out unchanged and
    ''' not newly added, both flags are reset. The assignments are late-bound calls on the Object
    ''' result.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Clone = Me.MemberwiseClone

        ' Justify new isdirty settings
        ' by definition !isdirty 
        ' by definition !isnew
        Clone.IsDirty = False
        Clone.isnew = False

    End Function


End Class

Public Class kNoxItemTypePropertySorter
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Returns order2 - order1, so larger SortOrder values sort first. For example, comparing
    ''' orders 0 and 3 gives 3, which places the 0 after the 3.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim order1 As Integer = x.SortOrder
        Dim order2 As Integer = y.SortOrder
        Return order2 - order1

    End Function

End Class

Public Class RevkNoxItemTypePropertySorter
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Returns order1 - order2, so smaller SortOrder values sort first, the reverse of
    ''' kNoxItemTypePropertySorter. Both read SortOrder through late binding.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim order1 As Integer = x.SortOrder
        Dim order2 As Integer = y.SortOrder
        Return order1 - order2
    End Function

End Class
