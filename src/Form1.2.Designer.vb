Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1天气 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1我的软件提示 As System.Windows.Forms.Label
    Friend WithEvents ListBox1我的网址排序 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip1我的网址 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 小图标显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 大图标显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1我的便签 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加新便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1截取屏幕到剪贴板 As System.Windows.Forms.PictureBox
    Friend WithEvents 显示本便签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage1备忘录 As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1备忘录 As System.Windows.Forms.RichTextBox
    Friend WithEvents DataGridView1便签提醒 As System.Windows.Forms.DataGridView
    Friend WithEvents 便签提醒id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签提醒时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1便签提醒 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1玩转颜色 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1汉字转拼音 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1html转js As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1点广击告 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel3工具箱 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1我的电脑 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2IE浏览器 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1计算器 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1查询快递 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1百度一下 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1打开谷歌 As System.Windows.Forms.PictureBox
End Class
