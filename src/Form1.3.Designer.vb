Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1淘宝 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1京东 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1当当购物 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1卓越网购物 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1天猫 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1支付宝 As System.Windows.Forms.PictureBox
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser2tj As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer自动点击 As System.Windows.Forms.Timer
    Friend WithEvents Label版本 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser广告1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowsere爱广爱告 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowsere爱广爱告反馈 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser1打开网站 As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1刷新网站 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1托盘右键 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 返回程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox1我的网址不重复 As System.Windows.Forms.ListBox
    Friend WithEvents Timer1版本检测 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2cmd As System.Windows.Forms.PictureBox
    Friend WithEvents 便签id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签内容 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签背景 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 便签字体 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3隐藏控件 As System.Windows.Forms.Panel
    Friend WithEvents Timer1窗口获得焦点 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2财付通 As System.Windows.Forms.PictureBox
    Friend WithEvents 添加网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2我的软件加密 As PictureBox
    Friend WithEvents PictureBox我的网址加密 As PictureBox
End Class
