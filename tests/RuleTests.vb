Public Class RuleTests
    <Fact>
    Sub GetpageReadsGb2312TextThatStrCutSplitsIntoTheUpdateFields()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim address = $"http://127.0.0.1:{CType(probe.LocalEndpoint, Net.IPEndPoint).Port}/"
        probe.Stop()
        Dim page = "Version:2.0_Imprint:修复了错误_Version Download:8080☆Downloadurn:/read.zip_广告:http://127.0.0.1/ad_"
        Using listener As New Net.HttpListener
            listener.Prefixes.Add(address)
            listener.Start()
            Dim serving = Threading.Tasks.Task.Run(Sub()
                                                      Dim context = listener.GetContext()
                                                      Dim body = Text.Encoding.GetEncoding("gb2312").GetBytes(page)
                                                      context.Response.OutputStream.Write(body, 0, body.Length)
                                                      context.Response.Close()
                                                  End Sub)
            Dim main As New Form1
            Dim fetched As String = main.getpage(address)
            serving.Wait()
            Assert.Equal(page, fetched)
            Assert.Equal("2.0", main.strCut(fetched, "Version:", "_", 2))
            Assert.Equal("修复了错误", main.strCut(fetched, "Imprint:", "_", 2))
            Assert.Equal("8080", main.strCut(fetched, "Version Download:", "☆", 2))
            Assert.Equal("http://127.0.0.1/ad", main.strCut(fetched, "广告:", "_", 2))
        End Using
    End Sub

    <Fact>
    Sub DesRoundTripsWithAnEightCharacterKeyAndGivesBackWhatItCannotDecrypt()
        Dim main As New Form1
        Assert.Equal("http://127.0.0.1/version.txt", main.DecryptDES(main.EncryptDES("http://127.0.0.1/version.txt", "abcdefgh"), "abcdefgh"))
        Assert.Equal("not base64!", main.DecryptDES("not base64!", "abcdefgh"))
    End Sub
End Class
