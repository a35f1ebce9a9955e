' Stand-in for the MSXML XMLHTTP COM object (ProgId "MSXML2.XMLHTTP"): only the members the add-in
' calls; the request is made with .NET, so it goes through http_proxy under Mono.
Namespace Msxml
<System.Runtime.InteropServices.ProgId("MSXML2.XMLHTTP")>
Public Class XMLHTTP
    Private zapros As System.Net.HttpWebRequest
    Public responseText As String
    Public status As Integer

    Public Sub Open(method As String, url As String, Optional async As Boolean = False)
        zapros = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        zapros.Method = method
    End Sub

    Public Sub Send(Optional body As Object = Nothing)
        Dim otvet As System.Net.HttpWebResponse
        Try
            otvet = CType(zapros.GetResponse(), System.Net.HttpWebResponse)
        Catch ex As System.Net.WebException When ex.Response IsNot Nothing
            otvet = CType(ex.Response, System.Net.HttpWebResponse)
        End Try
        Using otvet
            status = CInt(otvet.StatusCode)
            responseText = New System.IO.StreamReader(otvet.GetResponseStream(), System.Text.Encoding.UTF8).ReadToEnd()
        End Using
    End Sub
End Class
End Namespace
