Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The build label is the product version taken from the assembly's metadata, with a beta
        ' marker appended.
        Me.lblBuild.Text = Application.ProductVersion & " !! BETA !!"
        Me.lblCopyright.Text = "© Copyright 2005 Brightwave Labs (www.brightwave.example), All Rights Reserved."
    End Sub

    Private Sub lblTalteVik_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalteVik.LinkClicked
        ' Process.Start with a URL has the shell open it in the default browser.
        Call System.Diagnostics.Process.Start("http://www.brightwave.example")
    End Sub

    Private Sub btnCheckVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckVersion.Click
        Dim checker As New VersionCheck
        Dim newVersion As String

        newVersion = checker.GetVersion
        ' Any non-empty result that differs from ProductVersion counts as new; an empty result
        ' means the check failed.
        If newVersion <> Application.ProductVersion And newVersion <> "" Then
            ' Only a Yes answer opens the product page, and No just dismisses the prompt.
            If MessageBox.Show("New version available. Visit Brightwave Labs?", "New Version", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                System.Diagnostics.Process.Start("http://www.brightwave.example/products/kNox.aspx")
            End If
        ElseIf newVersion = "" Then
            MessageBox.Show("Could not check for a new version", "New Version", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("You have the latest version", "New Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub picPayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPayPal.Click
        Dim link As String

        ' Build submit link:
        link = "https://www.paypal.com/cgi-bin/webscr"
        ' The query string is built by plain concatenation with no URL encoding, so every value
        ' appended below must already be safe inside a URL.
        link = link & "?cmd=" & "_xclick"
        link = link & "&business=" & "paypal@brightwave.example"
        link = link & "&item_name=" & "kNox"
        link = link & "&item_number=" & "1001"
        link = link & "&amount=" & "0"
        link = link & "&return=" & "http://www.brightwave.example/misc/thanks.aspx"
        link = link & "&cancel_return=" & "http://www.brightwave.example/Products/kNox.aspx"
        link = link & "&currency_code=" & "USD"

        ' Redirect to PayPal
        System.Diagnostics.Process.Start(link)

    End Sub

    Private Sub picPayPal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPayPal.MouseEnter
        ' A hand cursor over the image shows that it can be clicked.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub picPayPal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPayPal.MouseLeave
        ' Restores the default cursor so the hand does not stay on the form after the pointer
        ' leaves the image.
        Me.Cursor = Cursors.Default
    End Sub
End Class
