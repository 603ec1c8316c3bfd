''' <summary>
''' Dialog that creates or edits a custom title and value pair. The parameterless constructor starts
''' an empty form. The other constructor keeps the given object, fills both boxes from it and sets
''' EditMode. OK either writes the boxes back into that object or puts a new object in
''' NewCustomProperty, then closes.
''' </summary>
Public Class frmCustomProperty

    Public NewCustomProperty As kNoxItemCustomProperty
    Public EditMode As Boolean

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByRef customProperty As kNoxItemCustomProperty)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.NewCustomProperty = customProperty
        Me.txtTitle.Text = Me.NewCustomProperty.Title
        Me.txtValue.Text = Me.NewCustomProperty.Value

        Me.EditMode = True
    End Sub

    Private Sub frmCustomProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtValue.MaxLength = maxLength
    End Sub

    Private Sub Event_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged, txtTitle.TextChanged
        ' OK stays disabled while either box is empty, so neither path can save a blank title or
        ' value.
        If Me.txtValue.Text = "" Or Me.txtTitle.Text = "" Then
            Me.btnOK.Enabled = False
        Else
            Me.btnOK.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.EditMode Then
            ' In edit mode the existing object is changed in place, not replaced.
            Me.NewCustomProperty.Value = Me.txtValue.Text
            Me.NewCustomProperty.Title = Me.txtTitle.Text
        Else
            Me.NewCustomProperty = New kNoxItemCustomProperty(Me.txtTitle.Text, Me.txtValue.Text)
        End If

        Me.Close()
    End Sub
End Class
