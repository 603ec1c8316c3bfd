''' <summary>
''' Asks the user what to do when a data file already exists at the chosen location, and hands the
''' choice back through a public field. The caller shows the form, then reads
''' DataFileManagementResult after it closes. Each button writes its own enum value and then closes
''' the form.
''' </summary>
Public Class frmDataFileManagement

    Public Enum DataFileOptionTypes
        Overwrite = 0
        UseExisting = 1
        ''' <summary>
        ''' Values are explicit, so callers may compare against Cancel as 3 rather than 2.
        ''' </summary>
        Cancel = 3
    End Enum

    ''' <summary>
    ''' A new form starts this at 0, which is Overwrite, so closing it without a button leaves
    ''' Overwrite as the result.
    ''' </summary>
    Public DataFileManagementResult As DataFileOptionTypes

    Private Sub frmDataFileManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblDataFile.Text = "A kNox data file already exists in that location. If you wish to: " & vbNewLine & vbNewLine & _
          " - Overwrite it click 'Overwrite'" & vbNewLine & _
          " - Use it this existing file as your new data file click 'Use Existing'." & vbNewLine & _
          "   kNox will then close, using the new data file next startup" & vbNewLine & _
          " - Revert to originaly path click 'Cancel'"
    End Sub

    Private Sub btnOverwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOverwrite.Click
        Me.DataFileManagementResult = DataFileOptionTypes.Overwrite
        Me.Close()

    End Sub

    Private Sub btnUseNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseNew.Click
        Me.DataFileManagementResult = DataFileOptionTypes.UseExisting
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DataFileManagementResult = DataFileOptionTypes.Cancel
        Me.Close()

    End Sub
End Class
