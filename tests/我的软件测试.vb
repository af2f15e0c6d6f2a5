''' <summary>
''' Covers the 我的软件 list: paths arrive by drag and drop, as a shell link's target, or through the
''' open dialogs. The list is saved to 软件列表.mbj without plain paths, and 新启动(False) reads it back in
''' the same order and view. 列表 reads each item's Tag path in display order, and the menu commands
''' act only on the selected item.
''' </summary>
Public Class 我的软件测试
    ''' <summary>
    ''' Creates or empties the file in 目录 and gives its full path.
    ''' </summary>
    Private Function 文件(名称 As String) As String
        Dim p = Path.Combine(目录, 名称)
        File.WriteAllText(p, "")
        Return p
    End Function

    Private Function 列表(f As Form1) As String()
        Return f.ListView1我的软件.Items.Cast(Of ListViewItem)().Select(Function(i) CStr(i.Tag)).ToArray()
    End Function

    ' A shell link with only a LinkInfo part whose local base path is the target.
    Private Function 快捷方式(目标 As String) As String
        ' The target path ends in a null and uses the system default encoding, since the LinkInfo
        ' local base path is a plain byte string.
        Dim 基址 = Text.Encoding.Default.GetBytes(目标 & vbNullChar)
        Dim 信息 As New List(Of Byte)
        ' The LinkInfo fields, in order, are: size, header size 0x1C, flags 1 for a local base
        ' path, the volume ID and base path offsets, no network part, and the suffix offset after
        ' the path. For a 10-byte path the size is 0x27 and the suffix offset is 0x26.
        For Each n In {&H1D + 基址.Length, &H1C, 1, &H1C, &H1C, 0, &H1C + 基址.Length}
            信息.AddRange(BitConverter.GetBytes(n))
        Next
        信息.AddRange(基址)
        信息.Add(0)
        ' The 0x4C-byte header starts with its own size, and the link flags at 0x14 set only
        ' HasLinkInfo, so LinkInfo follows directly with no ID list.
        Dim 头(&H4B) As Byte
        头(0) = &H4C
        头(&H14) = 2
        Dim 路径 = Path.Combine(目录, "快捷.lnk")
        File.WriteAllBytes(路径, 头.Concat(信息).ToArray())
        Return 路径
    End Function

    <Fact>
    Sub 拖到列表或标签页的文件和目录都加入()
        运行(Sub(f)
            Dim a = 文件("甲.txt"), b = 文件("乙.txt")
            ' Files dropped on the list and a folder dropped on the tab control are both accepted
            ' as Copy.
            Assert.Equal(DragDropEffects.Copy, 拖放(f.ListView1我的软件, a, b))
            Assert.Equal(DragDropEffects.Copy, 拖放(f.TabControl1, 目录))
            Assert.Equal({a, b, 目录}, 列表(f))
            ' The folder has no icon and is listed without one.
            Assert.Equal({0, 1, -1}, f.ListView1我的软件.Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageIndex))
        End Sub)
    End Sub

    <Fact>
    Sub 快捷方式记下它的目标()
        运行(Sub(f)
            Dim a = 文件("甲.txt")
            拖放(f.ListView1我的软件, 快捷方式(a))
            Assert.Equal({a}, 列表(f))
        End Sub)
    End Sub

    <Fact>
    Sub 列表加密保存且重启后顺序和视图不变()
        运行(Sub(f)
            File.AppendAllText(程序文件路径("设置/设置.ini"), vbLf & "默认视图=小图标")
            Dim 路径 = {文件("丙.txt"), 文件("甲.txt"), 文件("乙.txt")}
            拖放(f.ListView1我的软件, 路径)
            ' The folder path is absent from the saved file, so the paths are not stored as plain
            ' text.
            Assert.DoesNotContain(目录, File.ReadAllText(程序文件路径("软件列表.mbj")))
            f = 新启动(False)
            Assert.Equal(路径, 列表(f))
            Assert.Equal(View.SmallIcon, f.ListView1我的软件.View)
        End Sub)
    End Sub

    <Fact>
    Sub 只在列表为空时显示拖放提示()
        运行(Sub(f)
            Assert.True(f.Label1我的软件提示.Visible)
            拖放(f.ListView1我的软件, 文件("甲.txt"))
            Assert.False(f.Label1我的软件提示.Visible)
            f.ListView1我的软件.Items(0).Selected = True
            f.删除ToolStripMenuItem.PerformClick()
            Assert.True(f.Label1我的软件提示.Visible)
        End Sub)
    End Sub

    <Fact>
    Sub 移到最前最后和删除按显示顺序保存()
        运行(Sub(f)
            Dim a = 文件("甲.txt"), b = 文件("乙.txt"), c = 文件("丙.txt")
            拖放(f.ListView1我的软件, a, b, c)
            ' Worked order: a, b, c; moving c first gives c, a, b; moving a last gives c, b, a;
            ' deleting c leaves b, a, which is checked after a restart.
            f.ListView1我的软件.Items(2).Selected = True
            f.移到最前ToolStripMenuItem.PerformClick()
            Assert.Equal({c, a, b}, 列表(f))
            f.ListView1我的软件.Items(1).Selected = True
            f.移到最后ToolStripMenuItem.PerformClick()
            Assert.Equal({c, b, a}, 列表(f))
            f.ListView1我的软件.Items(0).Selected = True
            f.删除ToolStripMenuItem.PerformClick()
            Assert.Equal({b, a}, 列表(新启动(False)))
        End Sub)
    End Sub

    <Fact>
    Sub 打开选中启动程序而打开在资源管理器里显示它()
        运行(Sub(f)
            Dim 程序 = 记录程序("记录甲")
            记录程序("explorer.exe")
            拖放(f.ListView1我的软件, 程序)
            f.ListView1我的软件.Items(0).Selected = True
            f.打开选中ToolStripMenuItem.PerformClick()
            Assert.Equal("记录甲", 记录())
            File.Delete(程序文件路径("记录.txt"))
            f.打开ToolStripMenuItem.PerformClick()
            ' 打开 launches explorer.exe with /select, and the path, which the script of that name
            ' records.
            Assert.Equal("explorer.exe /select," & 程序, 记录())
        End Sub)
    End Sub

    <Fact>
    Sub 切换小图标和大图标()
        运行(Sub(f)
            f.小图标排列ToolStripMenuItem.PerformClick()
            Assert.Equal(View.SmallIcon, f.ListView1我的软件.View)
            f.大图标排列ToolStripMenuItem.PerformClick()
            Assert.Equal(View.LargeIcon, f.ListView1我的软件.View)
        End Sub)
    End Sub

    <Fact>
    Sub 从对话框添加程序和目录()
        运行(Sub(f)
            Dim a = 文件("甲.txt")
            选择(Of OpenFileDialog)(Sub(d) d.FileName = a)
            f.添加程序ToolStripMenuItem.PerformClick()
            选择(Of FolderBrowserDialog)(Sub(d) d.SelectedPath = 目录)
            f.添加目录ToolStripMenuItem.PerformClick()
            Assert.Equal({a, 目录}, 列表(f))
        End Sub)
    End Sub

    <Fact>
    Sub 没有选中时菜单命令什么也不做()
        运行(Sub(f)
            Dim 路径 = {文件("甲.txt"), 文件("乙.txt")}
            拖放(f.ListView1我的软件, 路径)
            Dim 旧 = 日志()
            ' With nothing selected, none of the five commands changes the list, writes to the
            ' error log or shows a message.
            For Each 项 In {f.打开选中ToolStripMenuItem, f.打开ToolStripMenuItem, f.移到最前ToolStripMenuItem, f.移到最后ToolStripMenuItem, f.删除ToolStripMenuItem}
                项.PerformClick()
            Next
            Assert.Equal(路径, 列表(f))
            Assert.Equal(旧, 日志())
            Assert.Empty(消息)
        End Sub)
    End Sub
End Class
