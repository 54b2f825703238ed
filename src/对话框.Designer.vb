<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 对话框
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CheckBox1取消自动关闭 = New System.Windows.Forms.CheckBox
        Me.Button1关闭对话框 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'CheckBox1取消自动关闭
        '
        Me.CheckBox1取消自动关闭.AutoSize = True
        Me.CheckBox1取消自动关闭.Checked = True
        Me.CheckBox1取消自动关闭.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1取消自动关闭.Location = New System.Drawing.Point(249, 108)
        Me.CheckBox1取消自动关闭.Name = "CheckBox1取消自动关闭"
        Me.CheckBox1取消自动关闭.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1取消自动关闭.TabIndex = 5
        Me.CheckBox1取消自动关闭.Text = "自动关闭"
        Me.CheckBox1取消自动关闭.UseVisualStyleBackColor = True
        '
        'Button1关闭对话框
        '
        Me.Button1关闭对话框.Location = New System.Drawing.Point(120, 97)
        Me.Button1关闭对话框.Name = "Button1关闭对话框"
        Me.Button1关闭对话框.Size = New System.Drawing.Size(123, 36)
        Me.Button1关闭对话框.TabIndex = 4
        Me.Button1关闭对话框.Text = "关闭对话框"
        Me.Button1关闭对话框.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(367, 147)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Label1"
        '
        'Timer1
        '
        '
        '对话框
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 147)
        Me.Controls.Add(Me.CheckBox1取消自动关闭)
        Me.Controls.Add(Me.Button1关闭对话框)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "对话框"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "对话框"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1取消自动关闭 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1关闭对话框 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
