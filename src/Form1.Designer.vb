Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer1隐藏窗口 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1我的软件 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2我的网址 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3桌面便签 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents WebBrowser1我的网址 As System.Windows.Forms.WebBrowser
    Friend WithEvents DataGridView1桌面便签 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1底部显示日期时间 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1设置 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1换皮肤 As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1我的软件 As ListViewNF
    Friend WithEvents ImageList2我的软件小 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2我的软件大 As System.Windows.Forms.ImageList
    Friend WithEvents ListBox1我的软件排序 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip1我的软件 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 打开选中ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 小图标排列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 大图标排列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移到最前ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移到最后ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 添加程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加目录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
