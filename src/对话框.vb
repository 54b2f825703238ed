''' <summary>
''' Displays 内容 in a label and can close itself after a countdown, so callers set the public fields
''' before Load reads them. Load starts a one-second timer and turns a 关闭时间 of 0 into 10. Each tick
''' while CheckBox1取消自动关闭 is checked takes one second off, shows the remaining seconds after 标题 in
''' the caption, and closes the dialog at zero. A tick while it is unchecked stops the timer.
''' </summary>
Public Class 对话框
    Public 关闭时间 As Integer = 0
    Public 标题 As String = ""
    Public 内容 As String = ""
    Private Sub Button1关闭对话框_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1关闭对话框.Click
        Me.Close()
    End Sub

    Private Sub 对话框_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Timer1.Interval = 1000
            Timer1.Enabled = True
            If 关闭时间 = 0 Then 关闭时间 = 10
            Label1.Text = 内容
        Catch ex As Exception

        End Try
      
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If CheckBox1取消自动关闭.Checked Then
            Call 倒计时()
        Else
            Timer1.Enabled = False
        End If
    End Sub
    Public Sub 倒计时()

        关闭时间 -= 1
        Me.Text = 标题 & "  " & 关闭时间 & "秒关闭对话框"
        If 关闭时间 <= 0 And CheckBox1取消自动关闭.Checked Then
            Me.Close()
        End If

    End Sub
End Class
