<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormTests
    Private Class StartedApplication
        Inherits 内存不能为read修复工具.My.MyApplication

        Function CreatedMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    ' Calls check on this thread every 50 ms, also while a modal dialog is open, until it returns True.
    Private Shared Sub Drive(check As Func(Of Boolean))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub() If check() Then timer.Dispose()
        timer.Start()
    End Sub

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim waited = Stopwatch.StartNew()
        Do Until condition() OrElse waited.Elapsed.TotalSeconds > 30
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

    <Fact>
    Sub StartOpensForm1WithItsUsageTextAndKeepsItAfterTheUpdateCheck()
        Dim main = TryCast(New StartedApplication().CreatedMainForm(), Form1)
        Assert.NotNull(main)
        main.Show()
        Application.DoEvents()
        Assert.True(main.Visible)
        Assert.Contains("开始修复", main.TextBox1.Text)
        main.Close()
    End Sub

    <Fact>
    Sub ExplanationButtonOpensTheExplanationWithItsText()
        Dim main As New Form1
        main.Show()
        Dim text As String = Nothing
        Drive(Function()
                  Dim explanation = Application.OpenForms.OfType(Of 内存不能为read引起说明)().FirstOrDefault()
                  If explanation Is Nothing Then Return False
                  text = explanation.TextBox1.Text
                  explanation.Close()
                  Return True
              End Function)
        main.Button2.PerformClick()
        Assert.Contains("内存不能为read", text)
        main.Close()
    End Sub

    <Fact>
    Sub CountdownDialogShowsItsContentCountsDownInItsTitleAndClosesAtZero()
        Dim label As String = Nothing, titles As New List(Of String), closedAtZero As Boolean
        Drive(Function()
                  Dim dialog = Application.OpenForms.OfType(Of 对话框)().FirstOrDefault()
                  If dialog Is Nothing Then Return False
                  label = dialog.Label1.Text
                  Dim closing As Boolean
                  AddHandler dialog.FormClosing, Sub() closing = True
                  dialog.倒计时()
                  titles.Add(dialog.Text)
                  dialog.倒计时()
                  titles.Add(dialog.Text)
                  closedAtZero = closing
                  If Not closedAtZero Then dialog.Close()
                  Return True
              End Function)
        Call New Form1().自定义对话框("提示", "修复成功", 2)
        Assert.Equal("修复成功", label)
        Assert.Equal({"提示  1秒关闭对话框", "提示  0秒关闭对话框"}, titles)
        Assert.True(closedAtZero)
    End Sub

    <Fact>
    Sub UntickingAutoCloseStopsTheCountdownAndTheButtonCloses()
        Dim dialog As 对话框 = Nothing, unticked As Stopwatch = Nothing, titleAfterTick As String = Nothing, counting As Boolean
        Drive(Function()
                  If dialog Is Nothing Then
                      dialog = Application.OpenForms.OfType(Of 对话框)().FirstOrDefault()
                      If dialog IsNot Nothing Then dialog.CheckBox1取消自动关闭.Checked = False : unticked = Stopwatch.StartNew()
                      Return False
                  End If
                  If unticked.ElapsedMilliseconds < 1500 Then Return False ' the dialog's own timer ticks once a second
                  titleAfterTick = dialog.Text
                  counting = dialog.Timer1.Enabled
                  dialog.Button1关闭对话框.PerformClick()
                  Return True
              End Function)
        Call New Form1().自定义对话框("提示", "修复成功", 1)
        Assert.Equal("对话框", titleAfterTick)
        Assert.False(counting)
    End Sub

    <Fact>
    Sub RepairSendsBothRegistrationLoopsToCmdAndSaysItIsDone()
        Dim log = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("CMD_LOG", log)
        Dim main As New Form1, changedOffUiThread As Boolean
        AddHandler main.Button1.TextChanged, Sub() changedOffUiThread = changedOffUiThread OrElse main.Button1.InvokeRequired
        main.Show()
        main.Button1.PerformClick()
        Dim box As Form = Nothing
        Assert.True(WaitFor(Function()
                                box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not TypeOf f Is Form1)
                                Return box IsNot Nothing
                            End Function))
        box.Invoke(New MethodInvoker(AddressOf box.Close))
        Assert.True(WaitFor(Function() Not Application.OpenForms.Cast(Of Form)().Contains(box)))
        Assert.Equal("完毕修复.", main.Button1.Text)
        Assert.False(changedOffUiThread)
        Assert.Equal({"for %1 in (%windir%\system32\*.ocx) do regsvr32 /s %1", "exit",
                      "for %1 in (%windir%\system32\*.dll) do regsvr32 /s %1 ", "exit"}, IO.File.ReadAllLines(log))
        main.Close()
    End Sub

    <Fact>
    Sub SiteLinkOpensTheSiteInTheRegisteredBrowser()
        Dim log = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("BROWSER_LOG", log)
        Dim main As New Form1
        main.ToolStripStatusLabel1.PerformClick()
        Assert.True(WaitFor(Function() New IO.FileInfo(log).Length > 0))
        Assert.Equal("http://www.zalradex.example/", IO.File.ReadAllText(log).Trim())
    End Sub
End Class
