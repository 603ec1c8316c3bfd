Imports System.Reflection

' Forms, the tray and the settings file beside the runner are shared, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The first-run data, tray and shown main window, joined as kNoxStartup joins them, with the data
''' kept in a folder of its own.
''' </summary>
Friend Class Harness
    Implements IDisposable

    Public ReadOnly Folder As String = NewFolder()
    Public ReadOnly Config As New kNoxConfig(True)
    Public ReadOnly Data As New kNox(True)
    Public ReadOnly Tray As New NotifyIcon
    Public ReadOnly Notify As kNoxNotify
    Public ReadOnly Window As frmkNox

    Public Sub New()
        Config.FilePath = Folder
        Data.Items.Sort(New kNoxItemsSorter)
        Notify = New kNoxNotify(Tray, Data)
        Notify.UpdateTray(Data.Items(0), Data.QuickAccessItems, Config.HidePasswordInTray)
        Window = New frmkNox(Config, Data, Notify, False)
        Window.Show()
    End Sub

    Public Shared Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    Public Function ItemType(ByVal typeName As String) As kNoxItemType
        Return Data.ItemTypes.Cast(Of kNoxItemType).Single(Function(t) t.TypeName = typeName)
    End Function

    ''' <summary>Adds an item of the given type through the window, as New Item does after OK.</summary>
    Public Function AddItem(ByVal title As String, ByVal typeName As String) As kNoxItem
        AddItem = New kNoxItem With {.Title = title, .Properties = ItemType(typeName).ToItemProperties}
        Window.AddItem(AddItem)
    End Function

    ''' <summary>The shown property rows, top to bottom.</summary>
    Public Function Rows() As kNoxPropertyPanel()
        Return Window.pnlProperties.Controls.Cast(Of kNoxPropertyPanel).Reverse.ToArray
    End Function

    Public Function Row(ByVal title As String) As kNoxTextBox
        Return Rows.Single(Function(r) r.kNoxItemProperty.Title = title).Controls.OfType(Of kNoxTextBox).Single
    End Function

    Public Function TrayMenu() As String()
        Return Tray.ContextMenu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text).ToArray
    End Function

    ''' <summary>Raises a control's Enter or Leave as a change of focus would.</summary>
    Public Shared Sub Raise(ByVal control As Control, ByVal method As String)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
        Tray.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
