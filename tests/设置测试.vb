''' <summary>
''' Covers settings and the password: values saved through the 软件设置 dialog apply at the next
''' 新启动(False), and a settings file holding only the 设置记录 line reads as empty settings. With 设置密码
''' set, the settings dialog and the locks on both lists need the right password typed into an input
''' box. Memo text and the chosen skin also persist across restarts.
''' </summary>
Public Class 设置测试
    Private Sub 设置密码为芝麻()
        ' Appends to an existing settings file, so a start must have written it first.
        File.AppendAllText(程序文件路径("设置/设置.ini"), vbLf & "设置密码=芝麻")
    End Sub

    <Fact>
    Sub 保存的设置下次启动生效()
        运行(Sub(f)
            回答(Of 软件设置)(Sub(d)
                ' This runs when the modal dialog opened by the click below appears, so it must be
                ' registered before that click.
                d.TextBox1X.Text = "100"
                d.TextBox1Y.Text = "120"
                d.TextBox1宽度.Text = "500"
                d.TextBox1高度.Text = "400"
                d.ComboBox1默认视图.SelectedItem = "小图标"
                d.TextBox1密码.Text = "芝麻"
                d.Button1保存.PerformClick()
            End Sub)
            点击(f.PictureBox1设置)
            f = 新启动(False)
            Assert.Equal(New Point(100, 120), f.Location)
            Assert.Equal(New Size(500, 400), f.Size)
            Assert.Equal(View.SmallIcon, f.ListView1我的软件.View)
            Assert.Equal("芝麻", 设置密码)
        End Sub)
    End Sub

    <Fact>
    Sub 只有占位行的设置文件读成空设置()
        运行(Sub()
            新启动()
            ' Besides the seven empty settings, a fresh start leaves 密码是否存在 False.
            Assert.Equal({"设置记录"}, File.ReadAllLines(程序文件路径("设置/设置.ini")))
            Assert.Equal({"", "", "", "", "", "", ""}, {窗体X, 窗体Y, 动画方式, 窗体宽度, 窗体高度, 默认视图, 设置密码})
            Assert.False(密码是否存在)
        End Sub)
    End Sub

    <Fact>
    Sub 设了密码时输错不打开设置输对才打开()
        运行(Sub()
            设置密码为芝麻()
            Dim f = 新启动(False)
            Dim 打开次数 = 0
            回答(Of 软件设置)(Sub(d)
                打开次数 += 1
                d.Close()
            End Sub)
            输入("错的")
            点击(f.PictureBox1设置)
            ' A wrong password never opens the dialog.
            Assert.Equal(0, 打开次数)
            输入("芝麻")
            点击(f.PictureBox1设置)
            Assert.Equal(1, 打开次数)
        End Sub)
    End Sub

    <Fact>
    Sub 锁定隐藏列表再点时输对密码才显示()
        运行(Sub()
            新启动()
            设置密码为芝麻()
            Dim f = 新启动(False)
            点击(f.PictureBox2我的软件加密)
            ' The first click hides the list; after that, only the right password shows it again.
            Assert.False(f.ListView1我的软件.Visible)
            输入("错的")
            点击(f.PictureBox2我的软件加密)
            Assert.False(f.ListView1我的软件.Visible)
            输入("芝麻")
            点击(f.PictureBox2我的软件加密)
            Assert.True(f.ListView1我的软件.Visible)
            f.TabControl1.SelectedTab = f.TabPage2我的网址
            点击(f.PictureBox我的网址加密)
            Assert.False(f.WebBrowser1我的网址.Visible)
            输入("芝麻")
            点击(f.PictureBox我的网址加密)
            Assert.True(f.WebBrowser1我的网址.Visible)
        End Sub)
    End Sub

    <Fact>
    Sub 备忘录加密保存且重启后还在()
        运行(Sub(f)
            f.RichTextBox1备忘录.Text = "明天开会"
            ' The memo is saved as soon as its text changes, and not as plain text.
            Assert.DoesNotContain("明天开会", File.ReadAllText(程序文件路径("备忘录.dat")))
            Assert.Equal("明天开会", 新启动(False).RichTextBox1备忘录.Text)
        End Sub)
    End Sub

    <Fact>
    Sub 换皮肤记下皮肤文件且重启后还用它()
        运行(Sub(f)
            Dim 皮肤 = Path.Combine(目录, "蓝色.ssk")
            File.WriteAllText(皮肤, "")
            选择(Of OpenFileDialog)(Sub(d) d.FileName = 皮肤)
            点击(f.PictureBox1换皮肤)
            ' 皮肤.dll holds the skin file's path as text.
            Assert.Equal(皮肤, File.ReadAllText(程序文件路径("皮肤.dll")))
            Assert.Equal(皮肤, f.SkinEngine1.SkinFile)
            Assert.Equal(皮肤, 新启动(False).SkinEngine1.SkinFile)
        End Sub)
    End Sub
End Class
