''' <summary>
''' Adds a new sticky note or edits an existing one, storing each note as a set1便签 element in the
''' XML file named by 保存文件名. Load prepares either the add state or the edit state, and the two
''' colour combo boxes open a colour dialog and keep the chosen colour code as their text, which the
''' preview label mirrors. The confirm handler validates the text and optionally encrypts it. It
''' then either appends a new element or rewrites the matching one by child position, saves the
''' file, and reflects the result in 主窗体's grids and in the 桌面便签集合 list of 显示便签 windows. To edit a
''' note, a caller sets 便签id, 内容 and 便签时间 before the form loads, but the confirm handler chooses its
''' branch from the confirm button's caption.
''' </summary>
Public Class 便签

    ''' <summary>
    ''' Captured from the form's BackColor in Load in both modes. The confirm handler converts it to
    ''' a code and keeps that code unless the background combo holds some other text.
    ''' </summary>
    Private 原始背景颜色 As System.Drawing.Color
    Private 效果背景颜色 As System.Drawing.Color
    Private 效果字体颜色 As System.Drawing.Color
    Private 选中背景颜色 As System.Drawing.Color

    '手动增加
    Public 添加修改 As String = "添加"  '用来判断窗体是添加还是修改
    ''' <summary>
    ''' An empty value makes Load take the add path. In edit mode it selects the XML element whose
    ''' 便签号 matches and the desktop window to replace.
    ''' </summary>
    Public 便签id As String = "" '标记选中修改的便签
    Public 坐标X As Integer = 0
    Public 坐标Y As Integer = 0
    ''' <summary>
    ''' Copied into the text box only on Load's edit path.
    ''' </summary>
    Public 内容 As String = "" '记录用来修改窗体的内容
    ''' <summary>
    ''' Shown before the note text in the grid and on the recreated desktop window when editing.
    ''' </summary>
    Public 便签时间 As String = "" '记录用来修改窗体的内容

#Region "窗体加载"

    ''' <summary>
    ''' Any exception here is swallowed, so a failed setup leaves the form partly initialised
    ''' without notice.
    ''' </summary>
    Private Sub 便签_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If 便签id = "" Then '表示添加便签
                ' The confirm handler stores the picker's Text in 提醒时间 and parses it with CDate,
                ' so this format decides what gets saved and compared.
                Me.DateTimePicker1日期.CustomFormat = "yyyy-MM-dd"
                Me.DateTimePicker1日期.Format = DateTimePickerFormat.Custom
                '记录原始颜色

                原始背景颜色 = Me.BackColor
                ' The first entry of each combo becomes the starting selection. The confirm
                ' handler compares the colour combos' text with 恢复默认.
                Me.ComboBox1背景颜色选择.SelectedIndex = 0
                Me.ComboBox1字体颜色.SelectedIndex = 0
                Me.ComboBox1便签针头.SelectedIndex = 0
                效果背景颜色 = Me.Label3效果观看.BackColor
                效果字体颜色 = Me.Label3效果观看.ForeColor
            Else  '表示修改便签
                原始背景颜色 = Me.BackColor
                效果背景颜色 = Me.BackColor
                效果字体颜色 = Me.ForeColor
                ' Only the note text is restored. The colour, pin, reminder and encryption
                ' controls keep their designer defaults in edit mode.
                Me.RichTextBox1.Text = 内容
            End If

        Catch ex As Exception

        End Try
       
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling on the first tick makes the timer fire only once per enable.
        Me.Timer1.Enabled = False
    End Sub
    '提醒时间
    Private Sub CheckBox1提醒_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1提醒.Click
        Try
            ' This only toggles whether the inputs can be edited. The confirm handler saves the
            ' date, hour and minute whatever the checkbox state.
            If Me.CheckBox1提醒.Checked = True Then
                Me.DateTimePicker1日期.Enabled = True
                Me.TextBox1时.Enabled = True
                Me.TextBox1分.Enabled = True
            Else
                Me.DateTimePicker1日期.Enabled = False
                Me.TextBox1时.Enabled = False
                Me.TextBox1分.Enabled = False
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "颜色设置"

    '点击背景颜色
    Private Sub ComboBox1背景颜色选择_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1背景颜色选择.Click
        ' A new dialog is created per click, and cancelling leaves the combo text and the preview
        ' unchanged.
        Try
            Dim cDialog As ColorDialog = New ColorDialog()
            If cDialog.ShowDialog() = DialogResult.OK Then
                Dim 选中颜色 As System.Drawing.Color = cDialog.Color
                ' Only R, G and B are passed, so the dialog colour's alpha is not kept.
                Me.ComboBox1背景颜色选择.Text = 颜色转代码(选中颜色.R, 选中颜色.G, 选中颜色.B)
                ' The preview is rebuilt from the stored code text rather than from the dialog
                ' colour, so it shows what will be saved.
                Me.Label3效果观看.BackColor = 代码转颜色(Me.ComboBox1背景颜色选择.Text)
                选中背景颜色 = 选中颜色
            End If
        Catch ex As Exception
        End Try
    End Sub
    '点击设置字体颜色
    Private Sub ComboBox1字体颜色_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1字体颜色.Click
        Try
            Dim cDialog As ColorDialog = New ColorDialog()
            If cDialog.ShowDialog() = DialogResult.OK Then
                Dim 选中颜色 As System.Drawing.Color = cDialog.Color
                ' Only R, G and B reach the code, so the saved font colour drops alpha the same
                ' way as the background.
                Me.ComboBox1字体颜色.Text = 颜色转代码(选中颜色.R, 选中颜色.G, 选中颜色.B)
                Me.Label3效果观看.ForeColor = 代码转颜色(Me.ComboBox1字体颜色.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "添加确定"

    Private Sub Button1确定添加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1确定添加.Click
        Try
            ' Whitespace-only text counts as empty. A balloon tip shows for 1000 ms and the
            ' handler returns before touching the file.
            If Me.RichTextBox1.Text.Trim = "" Then
                Dim vToolTip As New ToolTip
                vToolTip.IsBalloon = True
                vToolTip.SetToolTip(Me.RichTextBox1, "不能为空")
                vToolTip.Show("不能为空", Me.RichTextBox1, 1000)
                Me.RichTextBox1.Focus()
                Exit Sub
            End If

            ' 原始背景颜色 is the form's own colour, set in Load. "恢复默认" keeps that colour as the
            ' saved background.
            Dim 保存背景颜色 As String = 颜色转代码(原始背景颜色.R, 原始背景颜色.G, 原始背景颜色.B)
            If Me.ComboBox1背景颜色选择.Text.Trim = "恢复默认" Then

            Else
                保存背景颜色 = Me.ComboBox1背景颜色选择.Text.Trim
            End If
            ' When the font combo reads 恢复默认, an empty code is saved and later passed as is to
            ' 代码转颜色.
            Dim 保存字体颜色 As String = ""
            If Me.ComboBox1字体颜色.Text.Trim = "恢复默认" Then

            Else
                保存字体颜色 = Me.ComboBox1字体颜色.Text.Trim
            End If
            ' Only the stored copy is encrypted. The grid and desktop window are given the plain
            ' trimmed text.
            Dim 内容A As String = Me.RichTextBox1.Text.Trim
            If Me.CheckBox1加密.Checked = True Then
                内容A = 加密数据(内容A, DES密钥("ss2466s5fd0D"))
            End If

            ' The branch follows the button caption, not 添加修改 or 便签id.
            If Me.Button1确定添加.Text = "确定添加" Then

                Dim xml As New System.Xml.XmlDocument
                xml.Load(保存文件名)
                ' If the root element is missing this is Nothing, and the AppendChild at the end
                ' of the branch throws into the outer Catch before anything is saved.
                Dim set1便签箱 As System.Xml.XmlNode = xml.SelectSingleNode("set1便签箱")
                Dim set1便签 As System.Xml.XmlElement = xml.CreateElement("set1便签")
                Dim 内容 As System.Xml.XmlElement = xml.CreateElement("内容")
                内容.InnerText = 内容A
                set1便签.AppendChild(内容)
                Dim 是否嵌入桌面 As System.Xml.XmlElement = xml.CreateElement("嵌入桌面")
                是否嵌入桌面.InnerText = Me.CheckBox1嵌入桌面.Checked
                set1便签.AppendChild(是否嵌入桌面)
                Dim 便签背景颜色 As System.Xml.XmlElement = xml.CreateElement("背景颜色")
                便签背景颜色.InnerText = 保存背景颜色
                set1便签.AppendChild(便签背景颜色)
                Dim 便签字体颜色 As System.Xml.XmlElement = xml.CreateElement("字体颜色")
                便签字体颜色.InnerText = 保存字体颜色
                set1便签.AppendChild(便签字体颜色)
                Dim 便签针头 As System.Xml.XmlElement = xml.CreateElement("针头")
                便签针头.InnerText = Me.ComboBox1便签针头.Text
                set1便签.AppendChild(便签针头)
                Dim 是否添加提醒 As System.Xml.XmlElement = xml.CreateElement("提醒")
                是否添加提醒.InnerText = Me.CheckBox1提醒.Checked
                set1便签.AppendChild(是否添加提醒)
                Dim 提醒时间 As System.Xml.XmlElement = xml.CreateElement("提醒时间")
                ' An unchecked picker stores an empty reminder date, while the hour and minute
                ' text is still saved.
                If Me.DateTimePicker1日期.Checked = True Then
                    提醒时间.InnerText = Me.DateTimePicker1日期.Text
                Else
                    提醒时间.InnerText = ""
                End If
                set1便签.AppendChild(提醒时间)
                Dim 提醒时 As System.Xml.XmlElement = xml.CreateElement("时")
                提醒时.InnerText = Me.TextBox1时.Text
                set1便签.AppendChild(提醒时)
                Dim 提醒分 As System.Xml.XmlElement = xml.CreateElement("分")
                提醒分.InnerText = Me.TextBox1分.Text
                set1便签.AppendChild(提醒分)
                Dim 创建时间 As String = ""
                创建时间 = Now.ToString("yyyyMMddHHmmssfff")
                Dim 便签号 As System.Xml.XmlElement = xml.CreateElement("便签号")
                便签号.InnerText = 创建时间
                set1便签.AppendChild(便签号)
                Dim 时间 As String = ""
                时间 = CStr(Now)
                Dim 新建时间 As System.Xml.XmlElement = xml.CreateElement("新建时间")
                新建时间.InnerText = 时间
                set1便签.AppendChild(新建时间)
                Dim 修改时间 As System.Xml.XmlElement = xml.CreateElement("修改时间")
                修改时间.InnerText = "未修改"
                set1便签.AppendChild(修改时间)
                Dim 保留项 As System.Xml.XmlElement = xml.CreateElement("保留项")
                保留项.InnerText = ""
                set1便签.AppendChild(保留项)
                Dim 是否加密 As System.Xml.XmlElement = xml.CreateElement("是否加密")
                是否加密.InnerText = Me.CheckBox1加密.Checked
                set1便签.AppendChild(是否加密)
                Dim x坐标 As System.Xml.XmlElement = xml.CreateElement("x坐标")
                x坐标.InnerText = "无"
                set1便签.AppendChild(x坐标)
                Dim y坐标 As System.Xml.XmlElement = xml.CreateElement("y坐标")
                y坐标.InnerText = "无"
                set1便签.AppendChild(y坐标)


                set1便签箱.AppendChild(set1便签)
                xml.Save(保存文件名)

                '添加到桌面
                Dim 显示内容 As String = Me.RichTextBox1.Text.Trim
                ' Notes embedded on the desktop show their creation time in 【】 in the grid, while
                ' other notes show it as a bare prefix.
                If Me.CheckBox1嵌入桌面.Checked = True Then
                    显示内容 = "【" + 时间 + "】" + 显示内容
                Else
                    显示内容 = 时间 + 显示内容
                End If
                主窗体.DataGridView1桌面便签.Rows.Add(创建时间, 显示内容, 保存背景颜色, 保存字体颜色)
                主窗体.DataGridView1桌面便签.Rows(主窗体.DataGridView1桌面便签.Rows.Count - 1).DefaultCellStyle.BackColor = 代码转颜色(保存背景颜色)
                主窗体.DataGridView1桌面便签.Rows(主窗体.DataGridView1桌面便签.Rows.Count - 1).DefaultCellStyle.ForeColor = 代码转颜色(保存字体颜色)
                ' The new window gets a fixed 128×147 size and is added to 桌面便签集合 before it is
                ' shown.
                If Me.CheckBox1嵌入桌面.Checked = True Then
                    Dim 显示便签1 As New 显示便签
                    显示便签1.内容 = Me.RichTextBox1.Text.Trim
                    显示便签1.便签id = 创建时间
                    显示便签1.背景 = 代码转颜色(保存背景颜色)
                    显示便签1.背景1 = 保存背景颜色
                    显示便签1.字体 = 代码转颜色(保存字体颜色)
                    显示便签1.字体1 = 保存字体颜色
                    显示便签1.窗口width = 128
                    显示便签1.窗口height = 147
                    显示便签1.针头 = Me.ComboBox1便签针头.SelectedIndex
                    显示便签1.Label1时间.Text = 时间
                    桌面便签集合.Add(显示便签1)
                    显示便签1.Show()
                End If
                '添加到提醒
                If Me.CheckBox1提醒.Checked = True And CDate(Me.DateTimePicker1日期.Text) = Now.Date Then
                    主窗体.DataGridView1便签提醒.Rows.Add(创建时间, Me.DateTimePicker1日期.Text + "  " + Me.TextBox1时.Text + "点" + Me.TextBox1分.Text)
                End If
                Me.RichTextBox1.Text = ""

                Me.Close()
            Else
                Dim xml As New System.Xml.XmlDocument
                xml.Load(保存文件名)
                ' The id is concatenated into the XPath. Every matching element is updated, and if
                ' none match the file is saved unchanged.
                Dim set1便签s = xml.SelectNodes("set1便签箱/set1便签[便签号='" + Me.便签id + "']")
                For Each set1便签 As System.Xml.XmlNode In set1便签s
                    ' Children are addressed by position. The order of the AppendChild calls in
                    ' the add branch (0 内容 … 8 分, 13 是否加密, 14 x坐标, 15 y坐标) must stay the same,
                    ' or edits land in the wrong fields. A note never placed holds 无 there, read as 0.
                    set1便签.ChildNodes(0).InnerText = 内容A
                    ' Children 9 to 12 (便签号, 新建时间, 修改时间, 保留项) are not touched on edit.
                    set1便签.ChildNodes(1).InnerText = Me.CheckBox1嵌入桌面.Checked
                    set1便签.ChildNodes(2).InnerText = 保存背景颜色
                    set1便签.ChildNodes(3).InnerText = 保存字体颜色
                    set1便签.ChildNodes(4).InnerText = Me.ComboBox1便签针头.Text
                    set1便签.ChildNodes(5).InnerText = Me.CheckBox1提醒.Checked
                    If Me.DateTimePicker1日期.Checked = True Then
                        set1便签.ChildNodes(6).InnerText = Me.DateTimePicker1日期.Text
                    Else
                        set1便签.ChildNodes(6).InnerText = ""
                    End If
                    set1便签.ChildNodes(7).InnerText = Me.TextBox1时.Text
                    set1便签.ChildNodes(8).InnerText = Me.TextBox1分.Text
                    set1便签.ChildNodes(13).InnerText = Me.CheckBox1加密.Checked
                    便签位置X = Val(set1便签.ChildNodes(14).InnerText)
                    便签位置Y = Val(set1便签.ChildNodes(15).InnerText)
                Next
                xml.Save(保存文件名)
                '添加到桌面
                Dim 显示内容 As String = Me.RichTextBox1.Text.Trim
                If Me.CheckBox1嵌入桌面.Checked = True Then
                    显示内容 = "【" + Me.便签时间 + "】" + 显示内容
                Else
                    显示内容 = Me.便签时间 + 显示内容
                End If
                主窗体.DataGridView1桌面便签.Rows(主窗体.DataGridView1桌面便签.CurrentRow.Index).Cells("便签内容").Value = 显示内容
                主窗体.DataGridView1桌面便签.Rows(主窗体.DataGridView1桌面便签.CurrentRow.Index).DefaultCellStyle.BackColor = 代码转颜色(保存背景颜色)
                主窗体.DataGridView1桌面便签.Rows(主窗体.DataGridView1桌面便签.CurrentRow.Index).DefaultCellStyle.ForeColor = 代码转颜色(保存字体颜色)
                '修改嵌入桌面窗体
                Dim 遍历1 As Integer
                ' The upper bound is fixed when the loop starts. RemoveAt shortens the list, so
                ' Exit For is needed to stop indexing past the end. The first matching window is
                ' closed and removed.
                For 遍历1 = 0 To 桌面便签集合.Count - 1
                    ' Matches on the id this form was opened with, so a note that was not embedded
                    ' finds no window and nothing is removed.
                    If 桌面便签集合(遍历1).便签id = 便签id Then
                        桌面便签集合(遍历1).Close()
                        桌面便签集合.RemoveAt(遍历1)
                        Exit For
                    End If
                Next
                If Me.CheckBox1嵌入桌面.Checked = True Then
                    ' The recreated window receives the saved position but, unlike the add branch,
                    ' no size values.
                    Dim 显示便签1 As New 显示便签
                    显示便签1.内容 = Me.RichTextBox1.Text.Trim
                    显示便签1.便签id = 便签id
                    显示便签1.背景 = 代码转颜色(保存背景颜色)
                    显示便签1.背景1 = 保存背景颜色
                    显示便签1.字体 = 代码转颜色(保存字体颜色)
                    显示便签1.字体1 = 保存字体颜色
                    显示便签1.针头 = Me.ComboBox1便签针头.SelectedIndex
                    显示便签1.Label1时间.Text = 便签时间
                    显示便签1.位置X = 便签位置X
                    显示便签1.位置Y = 便签位置Y
                    桌面便签集合.Add(显示便签1)
                    显示便签1.Show()
                End If
                Me.Close()
               
            End If
        Catch ex As Exception
            ' Reports the message and stack trace. Any XML save that already ran is not rolled
            ' back.
            message(ex.Message.ToString + vbLf + ex.StackTrace.ToString)
        End Try
    End Sub

#End Region

End Class
