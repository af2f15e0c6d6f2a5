''' <summary>
''' Raises the main window's toolbox, tray, timer and version-check events and checks what follows:
''' scripts from 记录程序 write each launched name to 记录.txt, while the clipboard, 消息 and the error log
''' show the other results. Tests that need settings read at startup append to 设置.ini and restart
''' with 新启动(False).
''' </summary>
Public Class 工具箱测试
    <Fact>
    Sub 快捷图标启动Windows自带程序或打开网站()
        运行(Sub(f)
            ' Each name gets a script of that name placed first on PATH, and deleting the record
            ' after each click makes 记录() wait for the next launch.
            For Each 名称 In {"explorer.exe", "calc.exe", "iexplore.exe", "cmd.exe"}
                记录程序(名称)
                点击(f.Panel3工具箱.Controls.Cast(Of Control)().First(Function(c) CStr(c.Tag) = 名称))
                Assert.Equal(名称, 记录())
                File.Delete(程序文件路径("记录.txt"))
            Next
            ' This Mono hands no address to a browser: the Process.Start of the site fails and is logged.
            Dim 旧 = 日志().Length
            点击(f.PictureBox1淘宝)
            Assert.Contains("Process.Start", 日志().Substring(旧))
        End Sub)
    End Sub

    <Fact>
    Sub 玩转颜色给出颜色代码()
        运行(Sub(f)
            选择(Of ColorDialog)(Sub(d) d.Color = Color.FromArgb(10, 20, 30))
            点击(f.PictureBox1玩转颜色)
            ' Worked example: 10, 20 and 30 become the hex pairs 0A, 14 and 1E.
            Assert.Equal("#0A141E", Clipboard.GetText())
            Assert.Contains(消息, Function(m) m.Contains("#0A141E"))
        End Sub)
    End Sub

    <Fact>
    Sub 汉字转拼音给出首字母()
        运行(Sub(f)
            输入("你好世界 ok")
            点击(f.PictureBox1汉字转拼音)
            ' Each Chinese character gives its capital first letter, so 你好世界 becomes NHSJ, while
            ' the space and the Latin text pass through unchanged.
            Assert.Equal("NHSJ ok", Clipboard.GetText())
        End Sub)
    End Sub

    <Fact>
    Sub 剪贴板的html变成js()
        运行(Sub(f)
            Clipboard.SetText("<p class=""a"">你好</p>" & vbCrLf & "<br>" & vbCrLf)
            点击(f.PictureBox1html转js)
            ' Each line becomes one document.write call with its double quotes escaped by
            ' backslashes; the empty text after the final line break gives no call.
            Assert.Equal("document.write(""<p class=\""a\"">你好</p>"");" & vbCrLf & "document.write(""<br>"");", Clipboard.GetText())
        End Sub)
    End Sub

    <Fact>
    Sub 截取整个屏幕到剪贴板()
        运行(Sub(f)
            点击(f.PictureBox1截取屏幕到剪贴板)
            Assert.Single(消息)
            ' This Mono's clipboard says it holds an image but does not hand it back in-process.
            Assert.True(Clipboard.ContainsImage())
        End Sub)
    End Sub

    <Fact>
    Sub 隐藏到托盘再从托盘返回()
        运行(Sub(f)
            点击(f.PictureBox1)
            Assert.False(f.Visible)
            ' Returning from the tray starts the focus timer, which then stops by itself.
            f.返回程序ToolStripMenuItem.PerformClick()
            Assert.True(f.Visible)
            Assert.True(f.Timer1窗口获得焦点.Enabled)
            Assert.True(等到(Function() Not f.Timer1窗口获得焦点.Enabled))
        End Sub)
    End Sub

    <Fact>
    Sub 托盘菜单列出我的软件并启动它()
        运行(Sub(f)
            Dim 程序 = 记录程序("记录乙")
            拖放(f.ListView1我的软件, 程序)
            ' Opening the menu twice still lists the program only once, so each opening rebuilds
            ' the items.
            For i = 1 To 2
                调用(f.ContextMenuStrip1托盘右键, "OnOpening", New ComponentModel.CancelEventArgs)
            Next
            Dim 项 = f.ContextMenuStrip1托盘右键.Items
            Assert.Equal({"记录乙", "返回程序", "", "退出程序"}, 项.Cast(Of ToolStripItem)().Select(Function(x) x.Text))
            Assert.Equal(程序, 项(0).Tag)
            项(0).PerformClick()
            Assert.Equal("记录乙", 记录())
        End Sub)
    End Sub

    <Fact>
    Sub 退出程序关掉主窗口()
        运行(Sub()
            Dim f = 主窗体
            f.Show()
            f.退出程序ToolStripMenuItem.PerformClick()
            Assert.True(f.IsDisposed)
        End Sub, True)
    End Sub

    <Fact>
    Sub 停在屏幕上边的窗口鼠标离开缩进去碰到边再出来()
        运行(Sub()
            新启动()
            File.AppendAllText(程序文件路径("设置/设置.ini"), vbLf & "启动方式=100" & vbLf & "动画速度=120" & vbLf & "动画方式=直接显示")
            ' With 动画速度=120 the hide timer stays off; once 动画速度=0 is appended after it, the
            ' restarted window runs the timer.
            Assert.False(新启动(False).Timer1隐藏窗口.Enabled)
            File.AppendAllText(程序文件路径("设置/设置.ini"), vbLf & "动画速度=0")
            Dim f = 新启动(False)
            Assert.True(f.Timer1隐藏窗口.Enabled)
            Cursor.Position = New Point(900, 900)
            ' With the cursor away, the window slides up until 3 pixels show; a cursor at the top
            ' edge over the window brings Top back to 0.
            Assert.True(等到(Function() f.Top = 3 - f.Height))
            Cursor.Position = New Point(f.Left + 10, 1)
            Assert.True(等到(Function() f.Top = 0))
        End Sub)
    End Sub

    <Fact>
    Sub 没有广告时自动点击停下()
        运行(Sub(f)
            Assert.True(等到(Function() Not f.Timer自动点击.Enabled))
        End Sub)
    End Sub

    <Theory>
    <InlineData("0.9", False)>
    <InlineData("1.0.0.0", False)>
    <InlineData("9.0.0.0", True)>
    Sub 检测版本说出有没有新版本且可以下载新版本(最新版本 As String, 有新版本 As Boolean)
        运行(Sub()
            新启动()
            Dim 版本文件 = Path.Combine(目录, "版本.txt")
            File.WriteAllText(版本文件, "# 更新服务器" & vbLf & 最新版本 & vbLf & 记录程序("新版本下载") & vbLf)
            File.AppendAllText(程序文件路径("设置/设置.ini"), vbLf & "更新地址=" & 版本文件)
            Dim f = 新启动(False)
            f.ToolStripStatusLabel1.PerformClick()
            Assert.True(等到(Function() f.ToolStripStatusLabel2.Text <> ""))
            Assert.Equal(有新版本, f.ToolStripStatusLabel2.Text.StartsWith("发现新版本 " & 最新版本))
            f.ToolStripStatusLabel2.PerformClick()
            ' The download runs only for a newer version; otherwise 等到 times out after ten seconds
            ' and gives False.
            Assert.Equal(有新版本, 等到(Function() File.Exists(程序文件路径("记录.txt"))))
        End Sub)
    End Sub

    <Fact>
    Sub 没有更新地址时只显示本版本不检测()
        运行(Sub(f)
            Assert.Equal("版本 1.0.0.0", f.Label版本.Text)
            f.ToolStripStatusLabel1.PerformClick()
            等待(500)
            Assert.Equal("", f.ToolStripStatusLabel2.Text)
        End Sub)
    End Sub
End Class
