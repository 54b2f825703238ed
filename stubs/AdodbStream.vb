' Stand-in for the COM object adodb.stream: holds the bytes written to it and reads them back
' as text in the named charset, with only the members that the program calls.
<Runtime.InteropServices.ProgId("adodb.stream")>
Public Class AdodbStream
    Private bytes As New IO.MemoryStream
    Public Property [type] As Integer
    Public Property mode As Integer
    Public Property charset As String = "unicode"

    Public Property position As Long
        Get
            Return bytes.Position
        End Get
        Set(value As Long)
            bytes.Position = value
        End Set
    End Property

    Public ReadOnly Property Size As Long
        Get
            Return bytes.Length
        End Get
    End Property

    Public ReadOnly Property readtext As String
        Get
            Dim rest(CInt(bytes.Length - bytes.Position) - 1) As Byte
            bytes.Read(rest, 0, rest.Length)
            Return Text.Encoding.GetEncoding(charset).GetString(rest)
        End Get
    End Property

    Public Sub open()
    End Sub

    Public Sub write(buffer As Byte())
        bytes.Write(buffer, 0, buffer.Length)
    End Sub

    Public Sub close()
        bytes.Dispose()
    End Sub
End Class
