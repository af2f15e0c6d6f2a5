''' <summary>
''' Checks startup: a fresh main window shows its four tab pages, toolbox panel and status strip,
''' records the skin path beside the program, and writes its settings and software list files. The
''' second test runs on its own thread, starts /bin/sleep under the test process's name, and expects
''' the shown window to report the running copy in a message box and dispose itself.
''' </summary>
Public Class 启动测试
    <Fact>
    Sub 启动显示主窗口并写下程序文件()
        运行(Sub(f)
            Assert.True(f.Visible)
            Assert.Equal({"我的软件", "我的网址", "桌面便签", "备忘录"}, f.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
            Assert.True(f.Panel3工具箱.Visible)
            Assert.True(f.StatusStrip1.Visible)
            Assert.Equal(Application.StartupPath & "\皮肤.dll", File.ReadAllText(程序文件路径("皮肤.dll")))
            Assert.Equal(Application.StartupPath & "\皮肤.dll", f.SkinEngine1.SkinFile)
            Assert.True(File.Exists(程序文件路径("设置/设置.ini")))
            Assert.True(File.Exists(程序文件路径("软件列表.mbj")))
        End Sub)
    End Sub

    <Fact>
    Sub 第二个副本提示已在运行并退出()
        运行(Sub()
            ' A second process under this process's name stands for the copy already running.
            Dim 名称 = Process.GetCurrentProcess().ProcessName
            Directory.CreateDirectory(目录)
            File.Copy("/bin/sleep", Path.Combine(目录, 名称), True)
            Process.Start("chmod", "+x """ & Path.Combine(目录, 名称) & """").WaitForExit()
            ' Sleeping 30 seconds keeps the copy alive while the window starts.
            Using 副本 = Process.Start(Path.Combine(目录, 名称), "30")
                Dim f = 主窗体
                f.Show()
                副本.Kill()
                Assert.Contains(消息, Function(m) m.Contains("软件已经在运行啦！"))
                Assert.True(f.IsDisposed)
            End Using
        End Sub, True)
    End Sub
End Class
