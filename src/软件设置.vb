Imports System.IO

''' <summary>
''' 软件设置：窗口位置、大小、显示方式、默认视图和密码，保存到设置文件，下次启动生效
''' </summary>
Public Class 软件设置
    Inherits Form

    Friend TextBox1X As New TextBox
    Friend TextBox1Y As New TextBox
    Friend TextBox1宽度 As New TextBox
    Friend TextBox1高度 As New TextBox
    Friend ComboBox1动画方式 As New ComboBox
    Friend ComboBox1默认视图 As New ComboBox
    Friend TextBox1密码 As New TextBox
    Friend WithEvents Button1保存 As New Button

    Public Sub New()
        Text = "软件设置"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(260, 250)
        ComboBox1动画方式.Items.AddRange(New Object() {"直接显示", "随机动画"})
        ComboBox1默认视图.Items.AddRange(New Object() {"大图标", "小图标"})
        ' DropDownList lets the user pick only one of the two items.
        ComboBox1默认视图.DropDownStyle = ComboBoxStyle.DropDownList
        TextBox1密码.PasswordChar = "*"c
        ' The two arrays pair by index. Each row sits 28 px lower, with the label 3 px below the
        ' top of its box.
        Dim 控件 As Control() = {TextBox1X, TextBox1Y, TextBox1宽度, TextBox1高度, ComboBox1动画方式, ComboBox1默认视图, TextBox1密码}
        Dim 标题 As String() = {"窗口X", "窗口Y", "宽度", "高度", "显示方式", "默认视图", "密码"}
        For i As Integer = 0 To 控件.Length - 1
            Controls.Add(New Label With {.Text = 标题(i), .Location = New Point(12, 15 + i * 28), .AutoSize = True})
            控件(i).SetBounds(90, 12 + i * 28, 150, 20)
            Controls.Add(控件(i))
        Next
        Button1保存.Text = "保存"
        Button1保存.Location = New Point(90, 214)
        Controls.Add(Button1保存)
        AcceptButton = Button1保存
    End Sub

    Private Sub 软件设置_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TextBox1X.Text = 窗体X
        TextBox1Y.Text = 窗体Y
        TextBox1宽度.Text = 窗体宽度
        TextBox1高度.Text = 窗体高度
        ' An empty display mode is shown as "直接显示".
        ComboBox1动画方式.Text = If(动画方式 = "", "直接显示", 动画方式)
        ' A saved value that is not one of the items leaves nothing selected, and saving then
        ' writes an empty value.
        ComboBox1默认视图.SelectedItem = 默认视图
        TextBox1密码.Text = 设置密码
    End Sub

    Private Sub Button1保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1保存.Click
        Try
            ' The whole file is rewritten. The "设置记录" header has no "=", so ReadConfigAll skips
            ' it. X and Y go under 启动方式 and 动画速度 to match its mapping. The password is saved
            ' untrimmed, and 更新地址 is written back unchanged.
            File.WriteAllLines(设置目录, {"设置记录",
                "启动方式=" & TextBox1X.Text.Trim(),
                "动画速度=" & TextBox1Y.Text.Trim(),
                "动画方式=" & ComboBox1动画方式.Text.Trim(),
                "窗体宽度=" & TextBox1宽度.Text.Trim(),
                "窗体高度=" & TextBox1高度.Text.Trim(),
                "默认视图=" & ComboBox1默认视图.Text,
                "设置密码=" & TextBox1密码.Text,
                "更新地址=" & 更新地址})
            ' The settings are read again so the module's values match the file at once. If
            ' writing failed, the error is only logged and the form stays open.
            ReadConfigAll()
            Close()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
End Class
