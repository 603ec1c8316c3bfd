''' <summary>
''' Builds a new kNoxItem from a title and a chosen item type, and returns it through the public
''' NewkNoxItem field. The constructor takes the list of item types and whether cancelling is
''' allowed. Load binds that list to the combo and preselects the default type. OK copies the type's
''' properties and GUID into the new item. OK stays disabled while the title is empty.
''' </summary>
Public Class frmNewkNoxItem
    Private _itemTypes As ArrayList
    Private _AllowCancel As Boolean

    Public NewkNoxItem As kNoxItem


    ''' <summary>
    ''' Fields are stored after InitializeComponent, and Load reads them later, so they must be
    ''' passed here and not set afterwards.
    ''' </summary>
    Public Sub New(ByVal ItemTypes As ArrayList, ByVal AllowCancel As Boolean)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Me._itemTypes = ItemTypes
        Me._AllowCancel = AllowCancel
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmNewkNoxItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' bind the combo
        Me.cboType.DataSource = Me._itemTypes
        Me.cboType.DisplayMember = "TypeName"

        '' set whether the Cancel button should be enabled
        If Not Me._AllowCancel Then
            Me.btnCancel.Enabled = False
        Else
            Me.btnCancel.Enabled = True
        End If


        ''select the default itemtype
        Dim itemType As kNoxItemType

        ' Every item is checked with no early exit, so if several types are marked default, the
        ' last one wins.
        For Each itemType In Me._itemTypes
            If itemType.IsDefaultType Then
                Me.cboType.SelectedItem = itemType
            End If
        Next


    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim NewItem As kNoxItem
        NewItem = New kNoxItem

        With NewItem
            .Title = Me.txtTitle.Text
            .Notes = ""
            ' SelectedItem is typed Object, so ToItemProperties and GUID are resolved at run time
            ' against the bound kNoxItemType.
            .Properties = Me.cboType.SelectedItem.ToItemProperties
            .ItemType = Me.cboType.SelectedItem.GUID
        End With

        ' Only set here, so after Cancel the caller sees NewkNoxItem as Nothing.
        Me.NewkNoxItem = NewItem

        Me.Close()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This blocks an item with an empty title from being created through OK.
    ''' </summary>
    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If Me.txtTitle.Text = "" Then
            Me.btnOK.Enabled = False
        Else
            Me.btnOK.Enabled = True
        End If
    End Sub
End Class
