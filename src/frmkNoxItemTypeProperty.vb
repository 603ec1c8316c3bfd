''' <summary>
''' Dialog for an item type property's title and kind. Load lists the names of
''' kNoxItemTypeProperty.PropertyTypes and preselects either the edited property's kind or the first
''' name, and OK parses the chosen name back into that enum. Given an existing property, OK updates
''' it in place; otherwise it builds a new one exposed through NewItemTypeProperty.
''' </summary>
Public Class frmkNoxItemTypeProperty

    Public NewItemTypeProperty As kNoxItemTypeProperty
    Public EditMode As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef itemTypeProperty As kNoxItemTypeProperty)
        MyBase.New()
        InitializeComponent()

        'Edit mode

        NewItemTypeProperty = itemTypeProperty
        txtTitle.Text = NewItemTypeProperty.Title
        EditMode = True

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If EditMode Then
            NewItemTypeProperty.Title = txtTitle.Text
            ' Enum.Parse here is case-sensitive and throws if the box text is not exactly one of
            ' the enum names.
            NewItemTypeProperty.PropertyType = System.Enum.Parse(GetType(kNoxItemTypeProperty.PropertyTypes), cboType.Text)
            Me.Close()
            Exit Sub
        End If

        Dim itemTypeProperty As New TalteVik.kNoxItemTypeProperty
        itemTypeProperty.Title = txtTitle.Text
        itemTypeProperty.PropertyType = System.Enum.Parse(GetType(kNoxItemTypeProperty.PropertyTypes), cboType.Text)
        NewItemTypeProperty = itemTypeProperty
        Me.Close()

    End Sub

    Private Sub frmkNoxItemTypeProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim propertyType As String
        For Each propertyType In [Enum].GetNames(GetType(kNoxItemTypeProperty.PropertyTypes))
            cboType.Items.Add(propertyType)
        Next

        If EditMode Then
            ' Done in Load rather than the constructor because the list is only filled just above.
            cboType.Text = NewItemTypeProperty.PropertyType.ToString
        Else
            cboType.SelectedIndex = 0
        End If
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If txtTitle.Text = "" Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub
End Class
