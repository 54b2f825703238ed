' Stand-in for the COM object msxml2.xmlhttp: a real HTTP request through .NET's WebRequest,
' with only the members that the program calls.
<Runtime.InteropServices.ProgId("msxml2.xmlhttp")>
Public Class XmlHttp
    Private method As String
    Private url As String
    Public Property responsebody As Byte()

    Public Sub open(method As String, url As String, async As Boolean)
        Me.method = method
        Me.url = url
    End Sub

    Public Sub send()
        Dim request = Net.WebRequest.Create(url)
        request.Method = UCase(method)
        Using response = request.GetResponse(), body As New IO.MemoryStream
            response.GetResponseStream().CopyTo(body)
            responsebody = body.ToArray()
        End Using
    End Sub
End Class
