Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Public Class Form1
    Public pathstr As String = Application.StartupPath
    Dim ouyangmykey As String = ""
    Dim DesIV() As Byte = {&H7C, &H2F, &H16, &H1B, &H99, &H82, &HF1, &HF2}

    ''' <summary>
    ''' Both declarations bind the ANSI ("A") entry points, so strings are marshalled as ANSI text,
    ''' and the ByVal String buffer passed to GetPrivateProfileString is filled in place by the API.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturned As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' 读取INI文件函数
    ''' </summary>
    ''' <param name="Section">小节名</param>
    ''' <param name="AppName">键项名</param>
    ''' <param name="FileName">INi文件名</param>
    ''' <returns>返回一个字符串,所要求的INI信息</returns>
    ''' <remarks></remarks>
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, lpDefault As String, ByVal FileName As String) As String
        Dim 缓冲 As String = ""
        缓冲 = LSet(缓冲, 256)
        ' The buffer is pre-filled with 256 spaces so the API has room to write into; it copies at
        ' most that many characters, including the terminating null, so longer values come back
        ' cut short.
        GetPrivateProfileString(Section, AppName, lpDefault, 缓冲, Len(缓冲), FileName)
        ' Keeps only the text before the first null the API wrote, dropping the null and the
        ' leftover padding spaces.
        GetINI = Strings.Left(缓冲, InStr(缓冲, Chr(0)) - 1)
    End Function

    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, lpDefault As String, ByVal FileName As String) As Long
        ' Returns the Win32 result, which is nonzero on success; the API creates the INI file or
        ' section if it is missing.
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Public Sub ExecuteCmd(ByVal cmd As String)
        Dim p As Process = New Process()
        p.StartInfo.FileName = "cmd.exe"
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        p.StartInfo.CreateNoWindow = True
        ' Output and error are read asynchronously with no handlers attached, which keeps draining
        ' the pipes so a chatty child cannot block on a full buffer.
        p.Start()
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        p.StandardInput.AutoFlush = True
        p.StandardInput.WriteLine(cmd)
        ' Without "exit", cmd.exe would keep waiting for more input and WaitForExit would never
        ' return.
        p.StandardInput.WriteLine("exit")
        p.WaitForExit()
        p.Close()
    End Sub
    Function GetIERunString() As String
        Dim RunString As String = String.Empty
        Dim sKey As Microsoft.Win32.RegistryKey
        sKey = Microsoft.Win32.Registry.ClassesRoot
        ' The default value under this key holds the command line that opens http links, with the
        ' program path in double quotes.
        sKey = sKey.OpenSubKey("http\shell\open\command")
        RunString = sKey.GetValue("").ToString

        '解析出路径
        Dim Arg() As String = RunString.Split(New Char() {""""c})
        ' Splitting on quotes puts the text before the first quote at index 0 and the quoted path
        ' at index 1, e.g. "\"C:\a\b.exe\" \"%1\"" gives "C:\a\b.exe".
        RunString = Arg(1)
        Return RunString
    End Function


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim fm As New 内存不能为read引起说明
        fm.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            PictureBox1.Visible = True
            Button1.Text = "修复中..."
            ' The re-registration runs on its own thread so the form stays responsive while the
            ' spinner picture is shown.
            Dim t As New Threading.Thread(New System.Threading.ThreadStart(AddressOf 处理))
            t.Start() '调用线程
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub 处理()
        ' Each .ocx, then each .dll, in the system folder is passed to regsvr32 in silent mode; a
        ' single % is used because the text runs as an interactive cmd command, not from a batch
        ' file.
        ExecuteCmd("for %1 in (%windir%\system32\*.ocx) do regsvr32 /s %1")
        ExecuteCmd("for %1 in (%windir%\system32\*.dll) do regsvr32 /s %1 ")
        ' Control updates are marshalled back to the UI thread via Invoke; the IsDisposed check
        ' skips this when the form has already been closed. The message box after it still runs on
        ' the worker thread.
        If Not IsDisposed Then Invoke(Sub()
                                          PictureBox1.Visible = False
                                          Button1.Text = "完毕修复."
                                      End Sub)
        MsgBox("修复成功，重启电脑试试。")


    End Sub



    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        Try
            Dim action As New Process()
            ' The link is opened with the program registered for http rather than through the
            ' shell; any failure, such as a missing registry key, is silently ignored.
            action.StartInfo.FileName = GetIERunString()
            Dim strweburl As String = "http://www.zalradex.example/"
            action.StartInfo.Arguments = strweburl
            action.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Turns off the runtime check that throws when controls are accessed from a thread
            ' other than the one that created them.
            Control.CheckForIllegalCrossThreadCalls = False
            检测版本()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub 检测版本()
        Dim version As String
        ' The update page address is stored encrypted and decrypted at runtime with a key passed
        ' through DecodeKey first.
        Dim Mypage As String = getpage(DecryptDES("dqz/MwOyovhTEJViYcFJeilF+Ia19VTXJIVW2XYrIjYoL8L3k63X5pVDireiVsgqh9x5xGFJ0hcL8SQMRTQl7Q==", DecodeKey("YOUR_KEY")))
        ' A page without the "Version:" marker, including an empty one, is treated as no update
        ' information.
        If Not Mypage.Contains("Version:") Then
            Exit Sub
        End If
        Dim 更新公告 As String
        ' Each field is the text between its label and the next terminator, as extracted by strCut
        ' in mode 2.
        version = strCut(Mypage, "Version:", "_", 2)
        更新公告 = strCut(Mypage, "Imprint:", "_", 2)
        Dim port As String = strCut(Mypage, "Version Download:", "☆", 2)
        Dim urn As String = strCut(Mypage, "Downloadurn:", "_", 2)  ''下载地址
        Dim PstrUrl As String = strCut(Mypage, "广告:", "_", 2)    ''广告内容
        If Not PstrUrl = "" Then WebBrowser1.Navigate(PstrUrl)

        ' The remote version is compared with the label text after its prefix is removed; any
        ' difference, not only a higher number, counts as an update.
        If Not version = Label版本.Text.Replace("版本：", "") Then
            If MsgBox(更新公告, vbYesNo, DecryptDES("4XPiKkl1HP3nvqW8KBRZhA==", DecodeKey("YOUR_KEY"))) = vbNo Then
                Return
            Else
                ' The announcement, port and urn values are handed to update.exe through
                ' update.ini, and the current process is then killed so the updater can replace
                ' its files.
                If File.Exists(Application.StartupPath & "\" & "update.exe") Then
                    Try
                        Dim tempfiles As String = System.Windows.Forms.Application.StartupPath & "\update.ini"
                        WriteINI("update", "GG", 更新公告, tempfiles)
                        WriteINI("update", "port", port, tempfiles)
                        WriteINI("update", "urn", urn, tempfiles)
                        Process.Start(Application.StartupPath & "\" & "update.exe")
                        System.Diagnostics.Process.GetCurrentProcess.Kill()
                        Me.Close()
                    Catch ex As Exception

                    End Try
                End If
            End If
        Else
            ' When versions match, a leftover update.ini from an earlier update is deleted.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & "update.ini") Then
                File.Delete(Application.StartupPath & "\" & "update.ini")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Performs a synchronous GET (the False argument) through COM late binding and decodes the raw
    ''' response bytes as gb2312.
    ''' </summary>
    Function getpage(ByVal url)
        Dim http, Body
        http = CreateObject("msxml2.xmlhttp")
        With http
            .open("get", url, False)
            .send()
        End With
        Body = bytestobstr(http.responsebody)
        getpage = Body
        http = Nothing
    End Function
    Function bytestobstr(ByVal body)
        Dim objstream
        objstream = CreateObject("adodb.stream")
        ' The stream is opened in binary mode (type 1) with read/write access (mode 3) and the
        ' bytes are written. It is rewound to position 0, which ADODB.Stream requires before its
        ' type can be switched to text (type 2) to read the bytes in the given charset.
        objstream.type = 1
        objstream.mode = 3
        objstream.open()
        objstream.write(body)
        objstream.position = 0
        objstream.type = 2
        objstream.charset = "gb2312"
        bytestobstr = objstream.readtext
        objstream.close()
    End Function
    Function getpagesize(ByVal url)
        Try
            Dim http, Body
            http = CreateObject("msxml2.xmlhttp")
            With http
                .open("get", url, False)
                .send()
            End With
            Body = bytestosize(http.responsebody)
            getpagesize = Body
            http = Nothing
        Catch
            getpagesize = ""
        End Try
    End Function
    Function bytestosize(ByVal body)
        Dim xm
        Dim objstream
        objstream = CreateObject("adodb.stream")
        objstream.type = 1
        objstream.mode = 3
        objstream.open()
        objstream.write(body)
        objstream.position = 0
        objstream.type = 2
        objstream.charset = "gb2312"
        ' Size is the stream's length in bytes, so the result is the raw response length rather
        ' than a character count.
        xm = objstream.Size
        objstream.close()
        bytestosize = xm
    End Function
    Function getpageutf8(ByVal url)
        Try
            Dim http, Body
            http = CreateObject("msxml2.xmlhttp")
            With http
                .open("get", url, False)
                .send()
            End With
            Body = bytestobstrutf8(http.responsebody)
            getpageutf8 = Body
            http = Nothing
        Catch
            ' Any failure in the request or in decoding yields an empty string instead of an
            ' exception.
            getpageutf8 = ""
        End Try
    End Function
    Function bytestobstrutf8(ByVal body)
        Dim xm = ""
        Try
            Dim objstream
            objstream = CreateObject("adodb.stream")
            objstream.type = 1
            objstream.mode = 3
            objstream.open()
            objstream.write(body)
            objstream.position = 0
            objstream.type = 2
            objstream.charset = "utf-8"
            xm = objstream.readtext
            objstream.close()
        Catch
        End Try
        bytestobstrutf8 = xm
    End Function
    Function strCut(strContent, StartStr, EndStr, CutType) As String
        Dim strEnd As String
        Dim strSign As String
        Dim strTemp As String
        strEnd = ""
        strSign = ""
        strTemp = ""
        strContent = CStr(strContent)
        ' Errors are resumed past, so if EndStr is missing, Mid is called with a negative length,
        ' which raises an error, and strContent keeps all the text after StartStr.
        On Error Resume Next
        Select Case CutType
            Case 1
                strEnd = InStr(strContent, StartStr)
                strSign = InStr(strEnd, strContent, EndStr) + Len(EndStr)
                Exit Function
            Case 2
                ' Worked example: for "Version:1.2_x", StartStr "Version:" is found at 1, plus 8
                ' gives 9. Mid gives "1.2_x", "_" is found at 4, and Mid(…, 1, 3) returns "1.2".
                strEnd = InStr(strContent, StartStr) + Len(StartStr)
                strContent = Mid(strContent, strEnd)
                strTemp = InStr(strContent, EndStr)
                strContent = Mid(strContent, 1, strTemp - 1)
        End Select
        strCut = strContent
    End Function

    Function DecodeKey(ByVal Text As String) As String
        Dim I As Integer
        Dim TXT As String = ""
        ' Walks the text from its last character to its first and lowers each character code by
        ' one, so "bcd" becomes "cba".
        For I = Len(Text) To 1 Step -1
            Dim Temp As Integer = Asc(Mid(Text, I, 1))
            Temp = Temp - 1
            TXT += Chr(Temp)
        Next
        DecodeKey = TXT
    End Function

    Public Function DecryptDES(ByVal decryptString As String, ByVal decryptKey As String) As String
        Try
            ' The whole key string is used as UTF-8 bytes, so the key must encode to exactly 8
            ' bytes for DES. Any error, including bad Base64 or a wrong key, returns the input
            ' string unchanged.
            Dim rgbKey() As Byte = Encoding.UTF8.GetBytes(decryptKey)
            Dim rgbIV() As Byte = DesIV
            Dim inputByteArray As Byte() = Convert.FromBase64String(decryptString)
            Dim dCSP As New DESCryptoServiceProvider()
            Dim mStream As New MemoryStream()
            Dim cStream As New CryptoStream(mStream, dCSP.CreateDecryptor(rgbKey, rgbIV), CryptoStreamMode.Write)
            cStream.Write(inputByteArray, 0, inputByteArray.Length)
            cStream.FlushFinalBlock()
            Return Encoding.UTF8.GetString(mStream.ToArray())
        Catch
            Return decryptString
        End Try
    End Function

    ''' <summary>
    ''' DES加密字符串
    ''' </summary>
    ''' <param name="encryptString">待加密的字符串</param>
    ''' <param name="encryptKey">加密密钥,要求为8位</param>
    ''' <returns>加密成功返回加密后的字符串，失败返回源串</returns>
    Public Function EncryptDES(ByVal encryptString As String, ByVal encryptKey As String) As String
        Try
            ' Only the first 8 characters of the key are taken, and the shared DesIV is used,
            ' matching what DecryptDES expects; on failure the plain input is returned.
            Dim rgbKey() As Byte = System.Text.Encoding.UTF8.GetBytes(encryptKey.Substring(0, 8))
            Dim rgbIV() As Byte = DesIV
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(encryptString)
            Dim dCSP As New DESCryptoServiceProvider()
            Dim mStream As New MemoryStream()
            Dim cStream As New CryptoStream(mStream, dCSP.CreateEncryptor(rgbKey, rgbIV), CryptoStreamMode.Write)
            cStream.Write(inputByteArray, 0, inputByteArray.Length)
            cStream.FlushFinalBlock()
            Return Convert.ToBase64String(mStream.ToArray())
        Catch
            Return encryptString
        End Try
    End Function
    ''' <summary>
    ''' Copies the title, text and close time onto a 对话框 instance and then shows it modally, so the
    ''' call blocks until the dialog closes.
    ''' </summary>
    Public Sub 自定义对话框(ByVal 标题 As String, ByVal 内容 As String, ByVal 关闭时间 As Integer)
        Dim 对话 As New 对话框
        对话.关闭时间 = 关闭时间
        对话.标题 = 标题
        对话.内容 = 内容
        对话.ShowDialog()
    End Sub

End Class
