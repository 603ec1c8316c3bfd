' Tests whether text contains a scheme of three or more letters, "://" and a host; empty text
' counts as valid.
Imports System.Text.RegularExpressions

Public Class RegEX
    Public Function Website(ByVal url As String)
        Dim pattern As String = "[a-zA-Z]{3,}://[a-zA-Z0-9\.]+/*[a-zA-Z0-9/\\%_.]*\?*[a-zA-Z0-9/\\%_.=&amp;]*"
        Dim options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.IgnorePatternWhitespace
        Dim exp As New System.Text.RegularExpressions.Regex(pattern, options)

        If url = "" Then
            Return True
        End If

        Return exp.IsMatch(url)

    End Function

End Class
