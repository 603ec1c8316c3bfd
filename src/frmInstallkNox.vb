''' <summary>
''' Collects and checks a folder for a fresh kNox install, then returns it through the public
''' InstallPath field once the form closes. The folder can be typed or picked with a browse dialog.
''' OK keeps the form open and shows an error until the folder passes every check.
''' </summary>
Public Class frmInstallkNox
    Public InstallPath As String

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim FolderD As FolderBrowserDialog

        FolderD = New FolderBrowserDialog

        FolderD.ShowNewFolderButton = True

        ' The text box changes only on OK, so cancelling the dialog keeps whatever path was
        ' already typed.
        If FolderD.ShowDialog() = DialogResult.OK Then
            txtPath.Text = FolderD.SelectedPath
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Checks run in order, and the first failure shows its message and keeps the form open.
        If txtPath.Text = "" Then
            MessageBox.Show("Path cannot be blank", "kNox Install", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf IO.Directory.Exists(txtPath.Text) = False Then
            MessageBox.Show("Folder does not exist", "kNox Install", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf IO.File.Exists(IO.Path.Combine(txtPath.Text, "kNox.exe")) Or _
            IO.File.Exists(IO.Path.Combine(txtPath.Text, "kNoxConfig.xml")) Or _
            IO.File.Exists(IO.Path.Combine(txtPath.Text, "kNox.xml")) Then
            MessageBox.Show("kNox already installed in location", "kNox Install", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' InstallPath is set only on this path, so Cancel or closing the window leaves it
            ' Nothing for the caller.
            Me.InstallPath = txtPath.Text

            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmInstallkNox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
