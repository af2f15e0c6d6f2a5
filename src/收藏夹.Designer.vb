<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 收藏夹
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(收藏夹))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1确定添加 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1排序 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1网址 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1名称 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(207, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1确定添加
        '
        Me.Button1确定添加.Location = New System.Drawing.Point(114, 115)
        Me.Button1确定添加.Name = "Button1确定添加"
        Me.Button1确定添加.Size = New System.Drawing.Size(75, 23)
        Me.Button1确定添加.TabIndex = 16
        Me.Button1确定添加.Text = "确定添加"
        Me.Button1确定添加.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "倒序排列(大优先)"
        '
        'TextBox1排序
        '
        Me.TextBox1排序.Location = New System.Drawing.Point(48, 74)
        Me.TextBox1排序.Name = "TextBox1排序"
        Me.TextBox1排序.Size = New System.Drawing.Size(100, 21)
        Me.TextBox1排序.TabIndex = 14
        Me.TextBox1排序.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "排序:"
        '
        'TextBox1网址
        '
        Me.TextBox1网址.Location = New System.Drawing.Point(48, 44)
        Me.TextBox1网址.Name = "TextBox1网址"
        Me.TextBox1网址.Size = New System.Drawing.Size(299, 21)
        Me.TextBox1网址.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "网址:"
        '
        'TextBox1名称
        '
        Me.TextBox1名称.Location = New System.Drawing.Point(48, 12)
        Me.TextBox1名称.Name = "TextBox1名称"
        Me.TextBox1名称.Size = New System.Drawing.Size(299, 21)
        Me.TextBox1名称.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "名称:"
        '
        '收藏夹
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 146)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1确定添加)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1排序)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1网址)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1名称)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "收藏夹"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "收藏夹"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1确定添加 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1排序 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1网址 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
