' Builds one editing row for a single item property: a label bound to the property's Title and a
' text box bound to its Data, with extra controls and checks chosen by property type. For a
' password row with hidden passwords, a masked confirmation box is added; it is enabled and
' flagged through the shared ErrorProvider whenever the password is typed over. A URL row adds a
' Browse link and holds focus on text that fails the URL check. Rows dock to the top so they
' stack, and each row passes its text box's Enter and Leave events to its owner.
Option Explicit On 

Public Class kNoxPropertyPanel
    Inherits Panel

    ''' <summary>
    ''' Hands over the kNoxTextBox itself, whose GUID identifies the property that was left.
    ''' </summary>
    Public Event LeaveProperty(ByVal ItemProperty As kNoxTextBox, ByVal e As EventArgs)
    Public Event EnterProperty(ByVal sender As Object, ByVal e As EventArgs)

    Private _kNoxItemProperty As kNoxItemProperty
    Private _hidePassword As Boolean
    Private _kNoxError As ErrorProvider

    ''' <summary>
    ''' The label is 100 pixels wide and starts at 5. The text box starts 10 pixels later, at 115,
    ''' and stops 15 pixels short of the right edge. The base row height is 25.
    ''' </summary>
    Private Const propLabelWidth As Integer = 100
    Private Const propLeft As Integer = 5
    Private Const panHeight As Integer = 25

    Private Const propTextBoxRightGap As Integer = 15

    Public Sub New(ByVal itemProperty As kNoxItemProperty, ByVal HidePassword As Boolean, ByRef kNoxError As ErrorProvider)
        _kNoxItemProperty = itemProperty
        _hidePassword = HidePassword
        _kNoxError = kNoxError
        Me.Dock = DockStyle.Top
        Me.Height = panHeight
        SetupProperty()
    End Sub

    Public Property kNoxItemProperty() As kNoxItemProperty
        Get
            Return _kNoxItemProperty
        End Get
        Set(ByVal value As kNoxItemProperty)
            _kNoxItemProperty = value
        End Set
    End Property

    Private Sub SetupProperty()

        With propLabel
            ' Binding both Text properties to the property object writes edits back to it without
            ' extra code.
            .DataBindings.Add("Text", _kNoxItemProperty, "Title")
            .Width = propLabelWidth
            .TextAlign = ContentAlignment.MiddleRight
            .Left = propLeft
            .Anchor = AnchorStyles.Left Or AnchorStyles.Top
        End With

        With propTextbox
            .DataBindings.Add("Text", _kNoxItemProperty, "Data")
            .Name = _kNoxItemProperty.Title
            .Left = propLabelWidth + propLeft + 10
            ' Uses the panel's width at construction, then the Right anchor keeps the 15-pixel gap
            ' as the panel resizes. For example, a width of 300 gives 300 − 115 − 15 = 170.
            .Width = Me.Width - propTextbox.Left - propTextBoxRightGap
            .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            .MaxLength = maxLength
            ' The GUID is copied onto the box so LeaveProperty listeners can tell properties
            ' apart.
            .GUID = _kNoxItemProperty.GUID
        End With

        AddHandler propTextbox.Leave, AddressOf _LeaveProperty
        AddHandler propTextbox.Enter, AddressOf _EnterProperty

        Me.Controls.Add(propLabel)
        Me.Controls.Add(propTextbox)

        Select Case _kNoxItemProperty.PropertyType
            Case kNoxItemTypeProperty.PropertyTypes.Password
                ' The confirm box is created for every Password row, even when it is not shown,
                ' because handlers below attach to it either way.
                propConfirm = New TextBox
                If _hidePassword Then
                    ' Hidden passwords make the row 50 high, with the confirm box on the second
                    ' line at Top 25, aligned at 115 under the password box.
                    Me.Height = Me.Height + panHeight
                    propTextbox.PasswordChar = "#"c
                    With propConfirm
                        .Enabled = False
                        .Left = 115
                        .Width = Me.Width - propTextbox.Left - propTextBoxRightGap
                        .Top = panHeight
                        .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                        .AutoSize = True
                        .PasswordChar = "#"c
                        .MaxLength = maxLength
                        .Tag = "Confirm"
                    End With
                    Me.Controls.Add(propConfirm)
                End If
                ' Each type stores its own prompt text in the box's Tag.
                propTextbox.Tag = "Enter a " & _kNoxItemProperty.Title.TrimEnd(":"c)
                ' PasswordChange acts only between entering and leaving the box, so text set while
                ' the user is not in it asks for no confirmation.
                AddHandler propTextbox.TextChanged, AddressOf PasswordChange
                AddHandler propTextbox.Enter, AddressOf PasswordEnter
                AddHandler propTextbox.Leave, AddressOf PasswordLeave
                AddHandler propConfirm.TextChanged, AddressOf ConfirmChange
                AddHandler propConfirm.Validating, AddressOf ConfirmValidating
                AddHandler propConfirm.Validated, AddressOf ConfirmValidated
            Case kNoxItemTypeProperty.PropertyTypes.URL
                ' Shrinking the box by 50 leaves room for the Browse link, which is anchored right
                ' so it stays at the row's end as the row resizes.
                propTextbox.Width = propTextbox.Width - 50
                With butBrowse
                    .Text = "Browse"
                    .Left = 143
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    .AutoSize = True
                    .Top = 5
                    ' The link starts visible only when a URL is already stored; URLValidated
                    ' updates it after edits.
                    If _kNoxItemProperty.Data = "" Then
                        .Visible = False
                    Else
                        .Visible = True
                    End If
                End With
                propTextbox.Tag = "Enter a valid URL starting with "" http:// """
                AddHandler butBrowse.Click, AddressOf Browse
                AddHandler propTextbox.Validating, AddressOf URLValidating
                AddHandler propTextbox.Validated, AddressOf URLValidated
                Me.Controls.Add(butBrowse)
            Case kNoxItemTypeProperty.PropertyTypes.SingleLine
                propTextbox.Tag = "Enter the " & _kNoxItemProperty.Title.TrimEnd(":"c)
            Case kNoxItemTypeProperty.PropertyTypes.MultiLine
                propTextbox.Multiline = True
                propTextbox.ScrollBars = ScrollBars.Vertical
                ' The multiline box and the panel both grow by 50, making the row 75 high.
                propTextbox.Height = propTextbox.Height + 50
                propTextbox.Tag = "Enter the " & _kNoxItemProperty.Title.TrimEnd(":"c)
                Me.Height = Me.Height + 50
        End Select

    End Sub


#Region " kNoxTextBox "
    'Browse to site if data exists
    Private Sub Browse(ByVal sender As Object, ByVal e As EventArgs)
        If propTextbox.Text <> "" Then System.Diagnostics.Process.Start(propTextbox.Text)
    End Sub

    'When the password changes after it was entered, enable and clear
    'the confirmation textbox and flag it as not confirmed
    Private Sub PasswordChange(ByVal sender As Object, ByVal e As EventArgs)
        If confirmPassword Then
            ' Clearing the confirm text also fires ConfirmChange, so the not-confirmed error
            ' stands until the user retypes the new password.
            propConfirm.Enabled = True
            propConfirm.Text = ""
            _kNoxError.SetError(propConfirm, "Password Not Confirmed")
        End If
    End Sub

    'Confirm values in passwords match, if not throw alerticon in errorprovider
    Private Sub ConfirmChange(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs on every keystroke in the confirm box, so the error icon clears as soon as the two
        ' texts match.
        If propConfirm.Text = propTextbox.Text Then
            _kNoxError.SetError(CType(sender, Control), "")
        Else
            propConfirm.Enabled = True
            _kNoxError.SetError(CType(sender, Control), "Password Not Confirmed")
        End If
    End Sub

    'Set flag to indicate to confirm password if changed
    Private confirmPassword As Boolean = False

    Private propLabel As New Label
    Private propTextbox As New kNoxTextBox
    Private propConfirm As TextBox
    Private butBrowse As New LinkLabel

    Private Sub PasswordEnter(ByVal sender As Object, ByVal e As EventArgs)
        confirmPassword = True
    End Sub
    Private Sub PasswordLeave(ByVal sender As Object, ByVal e As EventArgs)
        confirmPassword = False
    End Sub

    'When leaving password confirm box, check that the passwords match
    'and disable the confirm box once they do
    Private Sub ConfirmValidating(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs)
        ' On a mismatch, selects the confirm text, flags it and asks the user. Answering No
        ' cancels validation and keeps focus in the confirm box; Yes leaves the box with the error
        ' icon still shown.
        If propConfirm.Text <> propTextbox.Text Then
            sender.Select(0, sender.Text.Length)
            _kNoxError.SetError(CType(sender, Control), "Password Not Confirmed")
            If MessageBox.Show("Password is not confirmed, continue anyway?", "Confirm Password", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub ConfirmValidated(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        ' Runs only when validation was not cancelled. It disables the box once the texts match,
        ' so it stays closed until the password is next typed over.
        If propConfirm.Text = propTextbox.Text Then
            sender.enabled = False
        Else
            sender.enabled = True
        End If
    End Sub

    Private Sub _LeaveProperty(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent LeaveProperty(CType(sender, kNoxTextBox), e)
    End Sub

    Private Sub _EnterProperty(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent EnterProperty(sender, e)
    End Sub


    'Enable Browse button if URL is valid
    'Check if URL is in proper format "http[s?]://xxxxx.xxx" using regular expression
    Private Sub URLValidating(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs)
        Dim myEX As New RegEX
        ' RegEX.Website decides validity. Cancelling keeps focus in the box, with its text
        ' selected, until the URL passes.
        If Not myEX.Website(sender.text) Then
            e.Cancel = True
            butBrowse.Visible = False
            sender.Select(0, sender.Text.Length)
            _kNoxError.SetError(CType(sender, Control), "Not a valid URL")
        End If
    End Sub
    Private Sub URLValidated(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        ' Reached only when URLValidating did not cancel, so the error is cleared and the link's
        ' visibility follows whether any text remains.
        _kNoxError.SetError(CType(sender, Control), "")
        'If URL is empty, hide Browse Button
        If sender.text = "" Then
            butBrowse.Visible = False
        Else
            butBrowse.Visible = True
        End If
    End Sub

#End Region

End Class

''' <summary>
''' A TextBox that also carries the GUID of the property it edits, read by LeaveProperty listeners.
''' </summary>
Public Class kNoxTextBox
    Inherits TextBox
    Private _GUID As String

    Public Sub New()
    End Sub

    Public Property GUID() As String
        Get
            Return _GUID
        End Get
        Set(ByVal value As String)
            _GUID = value
        End Set
    End Property
End Class
