<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 便签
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(便签))
        Me.GroupBox1便签内容 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ComboBox1便签针头 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1字体颜色 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1背景颜色选择 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1嵌入桌面 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1提醒 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1日期 = New System.Windows.Forms.DateTimePicker()
        Me.Button1确定添加 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1时 = New System.Windows.Forms.TextBox()
        Me.TextBox1分 = New System.Windows.Forms.TextBox()
        Me.Label3效果观看 = New System.Windows.Forms.Label()
        Me.CheckBox1加密 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1便签内容.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1便签内容
        '
        Me.GroupBox1便签内容.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1便签内容.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1便签内容.Name = "GroupBox1便签内容"
        Me.GroupBox1便签内容.Size = New System.Drawing.Size(417, 220)
        Me.GroupBox1便签内容.TabIndex = 1
        Me.GroupBox1便签内容.TabStop = False
        Me.GroupBox1便签内容.Text = "便签内容"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 17)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(411, 200)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ComboBox1便签针头
        '
        Me.ComboBox1便签针头.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1便签针头.FormattingEnabled = True
        Me.ComboBox1便签针头.Items.AddRange(New Object() {"无", "一个0207", "一个0205", "一个0306", "一个0305", "一个0606", "一个0605", "一个0911", "一个0910", "一个1412", "一个1411", "一个1714", "一个1713", "一个2116", "一个2115", "一个2823", "一个2822", "一个4122", "一个3433", "一个3432", "一个8766", "一个7875", "", "", "", ""})
        Me.ComboBox1便签针头.Location = New System.Drawing.Point(281, 236)
        Me.ComboBox1便签针头.Name = "ComboBox1便签针头"
        Me.ComboBox1便签针头.Size = New System.Drawing.Size(76, 20)
        Me.ComboBox1便签针头.TabIndex = 11
        '
        'ComboBox1字体颜色
        '
        Me.ComboBox1字体颜色.FormattingEnabled = True
        Me.ComboBox1字体颜色.Items.AddRange(New Object() {"恢复默认"})
        Me.ComboBox1字体颜色.Location = New System.Drawing.Point(188, 236)
        Me.ComboBox1字体颜色.Name = "ComboBox1字体颜色"
        Me.ComboBox1字体颜色.Size = New System.Drawing.Size(87, 20)
        Me.ComboBox1字体颜色.TabIndex = 10
        '
        'ComboBox1背景颜色选择
        '
        Me.ComboBox1背景颜色选择.FormattingEnabled = True
        Me.ComboBox1背景颜色选择.Items.AddRange(New Object() {"恢复默认"})
        Me.ComboBox1背景颜色选择.Location = New System.Drawing.Point(104, 236)
        Me.ComboBox1背景颜色选择.Name = "ComboBox1背景颜色选择"
        Me.ComboBox1背景颜色选择.Size = New System.Drawing.Size(78, 20)
        Me.ComboBox1背景颜色选择.TabIndex = 9
        '
        'CheckBox1嵌入桌面
        '
        Me.CheckBox1嵌入桌面.AutoSize = True
        Me.CheckBox1嵌入桌面.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1嵌入桌面.Checked = True
        Me.CheckBox1嵌入桌面.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1嵌入桌面.Location = New System.Drawing.Point(18, 238)
        Me.CheckBox1嵌入桌面.Name = "CheckBox1嵌入桌面"
        Me.CheckBox1嵌入桌面.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox1嵌入桌面.TabIndex = 8
        Me.CheckBox1嵌入桌面.Text = "嵌入桌面"
        Me.CheckBox1嵌入桌面.UseVisualStyleBackColor = False
        '
        'CheckBox1提醒
        '
        Me.CheckBox1提醒.AutoSize = True
        Me.CheckBox1提醒.Location = New System.Drawing.Point(18, 272)
        Me.CheckBox1提醒.Name = "CheckBox1提醒"
        Me.CheckBox1提醒.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1提醒.TabIndex = 12
        Me.CheckBox1提醒.Text = "提醒"
        Me.CheckBox1提醒.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(76, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "提醒时间"
        '
        'DateTimePicker1日期
        '
        Me.DateTimePicker1日期.Checked = False
        Me.DateTimePicker1日期.Enabled = False
        Me.DateTimePicker1日期.Location = New System.Drawing.Point(137, 270)
        Me.DateTimePicker1日期.Name = "DateTimePicker1日期"
        Me.DateTimePicker1日期.ShowCheckBox = True
        Me.DateTimePicker1日期.Size = New System.Drawing.Size(139, 21)
        Me.DateTimePicker1日期.TabIndex = 14
        '
        'Button1确定添加
        '
        Me.Button1确定添加.Location = New System.Drawing.Point(176, 298)
        Me.Button1确定添加.Name = "Button1确定添加"
        Me.Button1确定添加.Size = New System.Drawing.Size(75, 23)
        Me.Button1确定添加.TabIndex = 15
        Me.Button1确定添加.Text = "确定添加"
        Me.Button1确定添加.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(325, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "点"
        '
        'TextBox1时
        '
        Me.TextBox1时.Enabled = False
        Me.TextBox1时.Location = New System.Drawing.Point(288, 270)
        Me.TextBox1时.Name = "TextBox1时"
        Me.TextBox1时.Size = New System.Drawing.Size(36, 21)
        Me.TextBox1时.TabIndex = 18
        Me.TextBox1时.Text = "08"
        '
        'TextBox1分
        '
        Me.TextBox1分.Enabled = False
        Me.TextBox1分.Location = New System.Drawing.Point(340, 270)
        Me.TextBox1分.Name = "TextBox1分"
        Me.TextBox1分.Size = New System.Drawing.Size(36, 21)
        Me.TextBox1分.TabIndex = 19
        Me.TextBox1分.Text = "00"
        '
        'Label3效果观看
        '
        Me.Label3效果观看.AutoSize = True
        Me.Label3效果观看.Font = New System.Drawing.Font("黑体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3效果观看.Location = New System.Drawing.Point(14, 302)
        Me.Label3效果观看.Name = "Label3效果观看"
        Me.Label3效果观看.Size = New System.Drawing.Size(85, 19)
        Me.Label3效果观看.TabIndex = 20
        Me.Label3效果观看.Text = "效果观看"
        '
        'CheckBox1加密
        '
        Me.CheckBox1加密.AutoSize = True
        Me.CheckBox1加密.Checked = True
        Me.CheckBox1加密.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1加密.Location = New System.Drawing.Point(275, 307)
        Me.CheckBox1加密.Name = "CheckBox1加密"
        Me.CheckBox1加密.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1加密.TabIndex = 21
        Me.CheckBox1加密.Text = "加密状态"
        Me.CheckBox1加密.UseVisualStyleBackColor = True
        Me.CheckBox1加密.Visible = False
        '
        'Timer1
        '
        '
        '便签
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 333)
        Me.Controls.Add(Me.CheckBox1加密)
        Me.Controls.Add(Me.Label3效果观看)
        Me.Controls.Add(Me.TextBox1分)
        Me.Controls.Add(Me.TextBox1时)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1确定添加)
        Me.Controls.Add(Me.DateTimePicker1日期)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox1提醒)
        Me.Controls.Add(Me.ComboBox1便签针头)
        Me.Controls.Add(Me.ComboBox1字体颜色)
        Me.Controls.Add(Me.ComboBox1背景颜色选择)
        Me.Controls.Add(Me.CheckBox1嵌入桌面)
        Me.Controls.Add(Me.GroupBox1便签内容)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "便签"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "创建便签"
        Me.TopMost = True
        Me.GroupBox1便签内容.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1便签内容 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1便签针头 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1字体颜色 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1背景颜色选择 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1嵌入桌面 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1提醒 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1确定添加 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1时 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1分 As System.Windows.Forms.TextBox
    Friend WithEvents Label3效果观看 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1加密 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
