''' <summary>
''' Covers favourites: each is added through the 收藏夹 dialog opened from the main menu and saved to
''' 收藏夹路径 without plain names or addresses. It is also rendered into 收藏夹.html, which is rebuilt
''' after each change, style switch and restart. 打开 raises the browser's Navigating event directly
''' and gives whether the program cancelled it.
''' </summary>
Public Class 收藏夹测试
    ' Adds a favourite through the favourites menu and the dialog; 回车 saves with Enter.
    Private Function 添加(f As Form1, 名称 As String, 网址 As String, 排序 As String, Optional 回车 As Boolean = False) As 收藏夹
        f.添加网址ToolStripMenuItem.PerformClick()
        ' The newest 收藏夹 window is the one this click opened.
        Dim d = Application.OpenForms.OfType(Of 收藏夹)().Last()
        d.TextBox1名称.Text = 名称
        d.TextBox1网址.Text = 网址
        d.TextBox1排序.Text = 排序
        ' Enter (key code 13) pressed in the address box saves the same way as the button.
        If 回车 Then 调用(d.TextBox1网址, "OnKeyPress", New KeyPressEventArgs(Chr(13))) Else d.Button1确定添加.PerformClick()
        Return d
    End Function

    Private Function 网页() As String
        Return File.ReadAllText(程序文件路径("收藏夹.html"))
    End Function

    Private Function 打开(f As Form1, 地址 As String) As Boolean
        Dim e As New WebBrowserNavigatingEventArgs(New Uri(地址), "")
        调用(f.WebBrowser1我的网址, "OnNavigating", e)
        Return e.Cancel
    End Function

    <Fact>
    Sub 网页按排序大的在前列出且文件里没有明文()
        运行(Sub(f)
            添加(f, "一号", "http://a.example/", "1")
            添加(f, "五号", "http://b.example/", "5", 回车:=True)
            添加(f, "三号", "http://c.example/", "3")
            Dim 页 = 网页()
            Assert.Contains("<a href=""http://b.example/"">五号</a>", 页)
            ' Sort values 1, 5 and 3 list as 五号, 三号, 一号: the larger value comes first.
            Assert.True(页.IndexOf("五号") < 页.IndexOf("三号") AndAlso 页.IndexOf("三号") < 页.IndexOf("一号"))
            Dim 文件 = File.ReadAllText(收藏夹路径)
            Assert.DoesNotContain("五号", 文件)
            Assert.DoesNotContain("b.example", 文件)
            Assert.StartsWith("<" & 收藏夹根 & ">", 文件)
        End Sub)
    End Sub

    <Fact>
    Sub 编辑链接只改这一条()
        运行(Sub(f)
            添加(f, "一号", "http://a.example/", "1")
            添加(f, "三号", "http://c.example/", "3")
            Dim 页 = 网页()
            ' The first edit: link after 三号 belongs to that entry.
            Dim 链接 = Text.RegularExpressions.Regex.Match(页.Substring(页.IndexOf("三号")), "edit:\d+").Value
            Assert.True(打开(f, 链接))
            Dim d = Application.OpenForms.OfType(Of 收藏夹)().Single()
            ' The dialog opens filled with the entry, and its button reads 确定修改.
            Assert.Equal({"三号", "http://c.example/", "3", "确定修改"}, {d.TextBox1名称.Text, d.TextBox1网址.Text, d.TextBox1排序.Text, d.Button1确定添加.Text})
            d.TextBox1名称.Text = "三号改"
            d.TextBox1网址.Text = "http://d.example/"
            d.Button1确定添加.PerformClick()
            页 = 网页()
            Assert.Contains("<a href=""http://d.example/"">三号改</a>", 页)
            Assert.Contains("<a href=""http://a.example/"">一号</a>", 页)
            ' The old address is gone, so editing replaced the entry instead of adding one.
            Assert.DoesNotContain("c.example", 页)
        End Sub)
    End Sub

    <Fact>
    Sub 名称网址排序空着都不收()
        运行(Sub(f)
            ' Each row leaves one field empty, and a space-only address counts as empty; the
            ' dialog then stays open and nothing is saved.
            For Each 空 In {({"", "http://a.example/", "1"}), ({"一号", " ", "1"}), ({"一号", "http://a.example/", ""})}
                Dim d = 添加(f, 空(0), 空(1), 空(2))
                Assert.False(d.IsDisposed)
                d.Close()
            Next
            Assert.DoesNotContain("<a href=", 网页())
        End Sub)
    End Sub

    <Fact>
    Sub 切换大小样式并重建网页()
        运行(Sub(f)
            f.大图标显示ToolStripMenuItem.PerformClick()
            Assert.Contains("font-size:20px", 网页())
            f.小图标显示ToolStripMenuItem.PerformClick()
            Assert.Contains("font-size:12px", 网页())
        End Sub)
    End Sub

    <Fact>
    Sub 重启时重建网页()
        运行(Sub()
            添加(新启动(), "一号", "http://a.example/", "1")
            ' Deleting the page shows that a restart rebuilds it from the saved favourites.
            File.Delete(程序文件路径("收藏夹.html"))
            新启动(False)
            Assert.Contains(">一号</a>", 网页())
        End Sub)
    End Sub

    <Fact>
    Sub 普通链接交给浏览器打开()
        运行(Sub(f)
            ' This Mono hands no address to a browser: the program's Process.Start of it fails and is logged.
            Dim 旧 = 日志().Length
            ' An http address is cancelled in the browser and handed to Process.Start; the
            ' favourites page itself, a file address, is let through.
            Assert.True(打开(f, "http://a.example/"))
            Assert.Contains("Process.Start", 日志().Substring(旧))
            Assert.False(打开(f, "file:///tmp/收藏夹.html"))
        End Sub)
    End Sub
End Class
