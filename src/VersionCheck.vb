Imports System.Web

Imports System.Net

Imports System.IO


Public Class VersionCheck

    ''' <summary>
    ''' Returns the first line of the beta version file, or an empty string if any step fails.
    ''' </summary>
    Public Function GetVersion() As String
        Try
            Dim URL As String = "http://www.taltevik.com/versions/kNox/beta.ver"

            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(URL), HttpWebRequest)

            Dim response As WebResponse = request.GetResponse

            Dim reader As New StreamReader(response.GetResponseStream)

            Dim Version As String = reader.ReadLine
            ' An open response holds one of the two connections allowed to the host, and a third
            ' check would wait for one until it timed out.
            response.Close()

            Return Version
        Catch
            Return ""
        End Try

    End Function

End Class
