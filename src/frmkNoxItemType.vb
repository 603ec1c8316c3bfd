''' <summary>
''' Dialog for an item type's name that runs in one of two modes: given an existing type, OK renames
''' that object in place; otherwise OK creates a new type that the caller reads from NewItemType
''' after the dialog closes.
''' </summary>
Public Class frmkNoxItemType

    Public NewItemType As kNoxItemType
    Public EditMode As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef itemType As kNoxItemType)
        MyBase.New()
        InitializeComponent()

        'Edit mode

        NewItemType = itemType
        txtItemType.Text = NewItemType.TypeName
        EditMode = True

    End Sub

    Private Sub frmkNoxItemType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If EditMode Then
            NewItemType.TypeName = txtItemType.Text
            Me.Close()
            Exit Sub
        End If

        Dim itemType As New kNoxItemType
        itemType.TypeName = txtItemType.Text
        NewItemType = itemType
        Me.Close()
    End Sub

    Private Sub txtItemType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemType.TextChanged
        ' OK is disabled whenever the name box is emptied, so a blank name cannot be confirmed.
        If txtItemType.Text = "" Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub
End Class
