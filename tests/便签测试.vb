''' <summary>
''' Drives the notes feature the way a user does: adding through the notes menu and the 便签 dialog,
''' editing, deleting and showing through the menu after selecting a grid row, and dragging a
''' desktop window. Each test then checks the XML file, the notes grid, the reminder grid and the
''' desktop windows, often again after a restart. Helpers that add notes, read the file and read
''' grid text are shared by the tests.
''' </summary>
Public Class 便签测试
    ' Adds a note through the notes menu and the dialog, as the user does.
    Private Function 添加(f As Form1, 文字 As String, Optional 嵌入 As Boolean = True, Optional 加密 As Boolean = True, Optional 提醒 As Date? = Nothing) As 便签
        f.添加新便签ToolStripMenuItem.PerformClick()
        ' The newest open 便签 form is taken to be the dialog the menu click just opened.
        Dim d = Application.OpenForms.OfType(Of 便签)().Last()
        d.RichTextBox1.Text = 文字
        ' The combo text is set directly, bypassing the colour dialog. Saving reads Text, so
        ' "#FFFF80" is stored, and the untouched font combo saves an empty code.
        d.ComboBox1背景颜色选择.Text = "#FFFF80"
        d.CheckBox1嵌入桌面.Checked = 嵌入
        d.CheckBox1加密.Checked = 加密
        If 提醒 IsNot Nothing Then
            d.CheckBox1提醒.Checked = True
            ' The picker's own checkbox must be ticked too, or 提醒时间 is saved empty.
            d.DateTimePicker1日期.Checked = True
            d.DateTimePicker1日期.Value = 提醒.Value.Date
            d.TextBox1时.Text = 提醒.Value.Hour
            d.TextBox1分.Text = 提醒.Value.Minute
        End If
        ' A successful save closes the dialog. When the text is refused, the returned dialog stays
        ' open.
        d.Button1确定添加.PerformClick()
        Return d
    End Function

    Private Function 便签们() As XmlNodeList
        Dim xml As New XmlDocument
        xml.Load(保存文件名)
        Return xml.SelectNodes("set1便签箱/set1便签")
    End Function

    Private Function 表格文字(f As Form1) As String()
        Return f.DataGridView1桌面便签.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("便签内容").Value)).ToArray()
    End Function

    ' Clicks the first row, as the user does before using the notes menu.
    Private Sub 选中(f As Form1)
        f.TabControl1.SelectedTab = f.TabPage3桌面便签
        ' Setting CurrentCell makes row 0 the CurrentRow, which is the row the edit path rewrites.
        f.DataGridView1桌面便签.CurrentCell = f.DataGridView1桌面便签.Rows(0).Cells("便签内容")
    End Sub

    <Fact>
    Sub 添加的便签进文件表格和桌面()
        运行(Sub(f)
            添加(f, "买牛奶")
            Dim n = 便签们()(0)
            ' The element order is checked because editing and dragging address children by index.
            Assert.Equal({"内容", "嵌入桌面", "背景颜色", "字体颜色", "针头", "提醒", "提醒时间", "时", "分", "便签号", "新建时间", "修改时间", "保留项", "是否加密", "x坐标", "y坐标"}, n.ChildNodes.Cast(Of XmlNode)().Select(Function(c) c.Name))
            ' The defaults ask for encryption, so the stored text differs from the typed text.
            Assert.NotEqual("买牛奶", n("内容").InnerText)
            Dim 行 = f.DataGridView1桌面便签.Rows(0)
            Assert.Equal("【" & n("新建时间").InnerText & "】买牛奶", 行.Cells("便签内容").Value)
            ' "#FFFF80" decodes to (255,255,128).
            Assert.Equal(Color.FromArgb(255, 255, 128).ToArgb(), 行.DefaultCellStyle.BackColor.ToArgb())
            ' "恢复默认" saves an empty font code, which is the default colour.
            Assert.Equal(Color.Empty, 行.DefaultCellStyle.ForeColor)
            Dim 窗口 = 桌面便签集合.Single()
            Assert.True(窗口.Visible)
            Assert.Equal("买牛奶", 窗口.Label1内容.Text)
            Assert.Equal(行.DefaultCellStyle.BackColor, 窗口.BackColor)
        End Sub)
    End Sub

    <Fact>
    Sub 便签文件坏了保存时告诉用户()
        运行(Sub(f)
            ' Text that is not XML makes xml.Load throw inside the add handler, whose catch
            ' reports it through message exactly once.
            File.WriteAllText(保存文件名, "坏")
            添加(f, "买牛奶")
            Assert.Single(消息)
        End Sub)
    End Sub

    <Fact>
    Sub 空便签不能添加()
        运行(Sub()
            ' Whitespace-only text is refused, so the dialog is not closed and no note is written.
            Dim d = 添加(新启动(), "  ")
            Assert.False(d.IsDisposed)
            Assert.Empty(便签们())
        End Sub)
    End Sub

    <Fact>
    Sub 拖动桌面便签记下位置且重启后在原处()
        运行(Sub()
            添加(新启动(), "买牛奶")
            Dim 窗口 = 桌面便签集合.Single()
            Dim 原处 = 窗口.Location
            调用(窗口, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
            调用(窗口, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 50, 0))
            调用(窗口, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 60, 50, 0))
            ' The press at (10,10) and the move to (60,50) keep the grab offset, so the window
            ' moves by (50,40).
            Assert.Equal(原处 + New Size(50, 40), 窗口.Location)
            ' Releasing the drag writes Left and Top into the x and y elements.
            Assert.Equal(CStr(窗口.Left), 便签们()(0)("x坐标").InnerText)
            Assert.Equal(CStr(窗口.Top), 便签们()(0)("y坐标").InnerText)
            新启动(False)
            Assert.Equal(原处 + New Size(50, 40), 桌面便签集合.Single().Location)
        End Sub)
    End Sub

    <Fact>
    Sub 编辑从未放置的便签只改文字保留其他设置()
        运行(Sub(f)
            添加(f, "买牛奶")
            Dim 旧窗口 = 桌面便签集合.Single()
            选中(f)
            f.编辑便签ToolStripMenuItem.PerformClick()
            Dim d = Application.OpenForms.OfType(Of 便签)().Last()
            Assert.Equal("买牛奶", d.RichTextBox1.Text)
            d.RichTextBox1.Text = "买面包"
            d.Button1确定添加.PerformClick()
            Assert.Empty(消息)
            Dim n = 便签们()(0)
            ' Only the text changed, so embedding, the background code, the empty font code and
            ' encryption keep their earlier values.
            Assert.Equal({"True", "#FFFF80", "", "True"}, {n("嵌入桌面").InnerText, n("背景颜色").InnerText, n("字体颜色").InnerText, n("是否加密").InnerText})
            Assert.Equal({"【" & n("新建时间").InnerText & "】买面包"}, 表格文字(f))
            ' The edit closes the old window and builds a new one in its place.
            Assert.False(旧窗口.Visible)
            Assert.Equal("买面包", 桌面便签集合.Single().Label1内容.Text)
            Assert.Equal({"【" & n("新建时间").InnerText & "】买面包"}, 表格文字(新启动(False)))
        End Sub)
    End Sub

    <Fact>
    Sub 删除便签去掉文件表格提醒和桌面窗口()
        运行(Sub(f)
            添加(f, "买牛奶", 提醒:=Today.AddHours(23).AddMinutes(59))
            Dim 窗口 = 桌面便签集合.Single()
            Assert.Equal(1, f.DataGridView1便签提醒.Rows.Count)
            选中(f)
            f.删除便签ToolStripMenuItem.PerformClick()
            Assert.Empty(便签们())
            Assert.Equal(0, f.DataGridView1桌面便签.Rows.Count)
            Assert.Equal(0, f.DataGridView1便签提醒.Rows.Count)
            Assert.True(窗口.IsDisposed)
            Assert.Empty(桌面便签集合)
        End Sub)
    End Sub

    <Fact>
    Sub 显示本便签把便签放到桌面()
        运行(Sub(f)
            添加(f, "买牛奶", 嵌入:=False)
            Assert.Empty(桌面便签集合)
            选中(f)
            f.显示本便签ToolStripMenuItem.PerformClick()
            Assert.Equal("买牛奶", 桌面便签集合.Single().Label1内容.Text)
        End Sub)
    End Sub

    <Fact>
    Sub 重启后加密和明文便签都照原样显示且今天的提醒排上()
        运行(Sub(f)
            添加(f, "加密的", 提醒:=Today.AddHours(23).AddMinutes(59))
            添加(f, "明文的", 嵌入:=False, 加密:=False)
            ' With encryption off, the text is stored as typed.
            Assert.Equal("明文的", 便签们()(1)("内容").InnerText)
            Dim 时间 = 便签们().Cast(Of XmlNode)().Select(Function(n) n("新建时间").InnerText).ToArray()
            f = 新启动(False)
            ' The embedded note shows its time in 【】 and the other shows it as a plain prefix,
            ' both after reloading from the file.
            Assert.Equal({"【" & 时间(0) & "】加密的", 时间(1) & "明文的"}, 表格文字(f))
            Assert.Equal("加密的", 桌面便签集合.Single().Label1内容.Text)
            Assert.Equal(1, f.DataGridView1便签提醒.Rows.Count)
        End Sub)
    End Sub

    <Fact>
    Sub 到时的提醒弹出而未到的留着()
        运行(Sub(f)
            添加(f, "到了", 提醒:=Now.AddMinutes(-1))
            添加(f, "还没到", 提醒:=Today.AddHours(23).AddMinutes(59))
            ' The reminder already due pops up, while the later one stays in the grid.
            Assert.True(等到(Function() Application.OpenForms.OfType(Of 提醒)().Any()))
            Assert.Equal("到了", Application.OpenForms.OfType(Of 提醒)().Single().RichTextBox1.Text)
            Assert.Equal(1, f.DataGridView1便签提醒.Rows.Count)
            ' The remaining row is the second note's, found by its 便签号 in column 0.
            Assert.Equal(便签们()(1)("便签号").InnerText, f.DataGridView1便签提醒.Rows(0).Cells(0).Value)
        End Sub)
    End Sub
End Class
