Option Explicit On
Imports System.IO
Imports System.Xml
Imports IWshRuntimeLibrary
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in Form1_Load, where it becomes the Enabled state of Timer1隐藏窗口, so the
    ''' edge-hiding timer runs only when Load set this flag.
    ''' </summary>
    Dim 显示窗口 As Boolean

    ''' <summary>
    ''' The flags parameter is an Integer, so Form1_Load can pass either the fixed blend flag or the
    ''' numeric text of 动画方式, which Visual Basic converts when the call is made.
    ''' </summary>
    Public Declare Function AnimateWindow Lib "user32" _
    (ByVal hwnd As IntPtr, _
    ByVal dwTime As Integer, ByVal dwFlags As Integer) As Boolean
    ''' <summary>
    ''' Holds the form's window handle once Form1_Load passes the duplicate-start check. Until then
    ''' it keeps the default IntPtr.Zero.
    ''' </summary>
    Public 主窗体句柄 As IntPtr
    ''' <summary>
    ''' Set only as the last step of a successful Form1_Load. RichTextBox1备忘录_TextChanged returns
    ''' early while this is False, so loading the memo text at start-up does not write it straight
    ''' back to 备忘录.dat.
    ''' </summary>
    Dim 程序已启动 As Boolean
    ''' <summary>
    ''' Compared with the empty string in Form1_Load and Timer自动点击_Tick. When it is empty, the ad
    ''' browser is hidden and the auto-click timer switches itself off.
    ''' </summary>
    Dim 广告 As String

    ''' <summary>
    ''' ToolStripStatusLabel1_Click also calls this handler directly, so a click reruns the check
    ''' even after the timer has fired and disabled itself.
    ''' </summary>
    Private Sub Timer1版本检测_Tick(sender As Object, e As EventArgs) Handles Timer1版本检测.Tick
        Try
            ' The timer is stopped first so the check runs once per enable, and it runs on its own
            ' thread so the window is not blocked.
            Timer1版本检测.Enabled = False
            ' 检测版本 does its download on this thread and hands its label and 下载地址 updates back
            ' through Me.Invoke, so controls are only touched on the UI thread.
            Dim t As New Threading.Thread(AddressOf 检测版本)
            t.Start()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try

    End Sub


    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

    End Sub
    ''' <summary>
    ''' Start-up runs in a fixed order: single-instance check, skin, directories and placeholder
    ''' files, then 加载的时候排序, whose ReadConfigAll runs before any read of 默认视图, 窗体X, 窗体Y, 动画方式 or the
    ''' size settings. Then the software list, notes, memo and window placement follow. One Try
    ''' covers the whole sequence, so any exception skips every remaining step and is only logged.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The window stays hidden while position, animation and size are applied. Me.Show near
            ' the end makes it visible.
            Me.Hide()

            '防止重复启动
            Dim mCurrentProcess As Process = Process.GetCurrentProcess()
            ' Processes are matched by name only, so any other running process with the same
            ' executable name also counts as a copy, even if it was started from another folder.
            Dim mProcess As Process() = Process.GetProcessesByName(mCurrentProcess.ProcessName)
            Dim IsOpen As Boolean

            ' GetProcessesByName includes this process, so an upper bound above 0 means a second
            ' copy with the same name is already running and this one exits.
            IsOpen = (UBound(mProcess, 1) > 0)
            If IsOpen Then
                MsgBox("软件已经在运行啦！")
                ' Closing inside Load ends this form. Exit Sub then stops the rest of start-up, so
                ' the second copy creates no files and loads nothing.
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
            '防止重复启动****************************************

            '主窗体句柄
            主窗体句柄 = Me.Handle
            '主窗体句柄

            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\皮肤.dll") Then
            Else
                ' On first run the file is created holding its own path, so the skin engine is
                ' pointed at 皮肤.dll itself until the file holds another skin path.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\皮肤.dll", Application.StartupPath & "\皮肤.dll", False)
            End If
            ' Holds the entire text of 皮肤.dll, used as the skin path. PictureBox1换皮肤_Click
            ' overwrites the file with the chosen path, so the next start loads that skin.
            Dim 皮肤 As String
            皮肤 = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\皮肤.dll")
            '加载皮肤
            SkinEngine1.SkinFile = 皮肤
            '加载皮肤******************************************
            '生成本地广告目录，图片目录*********************************************
            创建设置目录()
            '生成本地广告目录，图片目录*********************************************
            '隐藏广告
            If 广告 <> "" Then
            Else
                WebBrowser1点击广告.Visible = False
                ' The hidden browser's height is given to the panel so no blank strip is left.
                Panel1.Height = Panel1.Height + WebBrowser1点击广告.Height
            End If
            '隐藏广告*****************************************************************************
            '1验证是否有设置文件***********************************************************************
            If My.Computer.FileSystem.FileExists(设置目录) = False Then
                ' A placeholder file is written so later reads of the settings never find it
                ' missing.
                My.Computer.FileSystem.WriteAllText(设置目录, "设置记录", False)
            End If
            '1验证是否有设置文件***********************************************************************
            '
            '2验证是否有缓存的软件列表***********************************************************************************
            If My.Computer.FileSystem.FileExists(我的软件设置目录) = False Then
                My.Computer.FileSystem.WriteAllText(我的软件设置目录, "软件列表", False)
            End If
            '2验证是否有缓存的软件列表***********************************************************************************

            加载的时候排序()
            读取我的软件()
            我的软件提示()
            便签当期窗体()
            版本验证()
            '读取备忘录
            Try
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\备忘录.dat") Then
                    ' The memo uses the same DES key as the software list; a failed decrypt leaves
                    ' the memo empty and is only logged.
                    RichTextBox1备忘录.Text = 解密数据(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\备忘录.dat"), DES密钥("DES_KEY_PLACEHOLDER"))
                End If
            Catch ex As Exception
                写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
            End Try
            '删除文件
            Try
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\临时文件.dat") Then
                    ' The temporary file is removed on every start.
                    File.Delete(Application.StartupPath & "\临时文件.dat")
                End If
            Catch ex As Exception
                写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
            End Try
            '加载背景图片
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\背景.jpg") Then
                ' The image is copied into a new Bitmap and the original is disposed right away,
                ' so Image.FromFile does not keep 背景.jpg locked while the program runs.
                Dim 背景图 As Image
                背景图 = Image.FromFile(Application.StartupPath & "\背景.jpg")
                ListView1我的软件.BackgroundImage = New Bitmap(背景图)
                ListView1我的软件.BackgroundImageTiled = False
                背景图.Dispose()
            End If
            ' From here on, the reminders that 便签当期窗体 listed are checked about ten times a second
            ' by Timer1便签提醒_Tick.
            Timer1便签提醒.Interval = 100
            Timer1便签提醒.Enabled = True
            '显示窗体
            Dim 随机序号 As Integer
            Dim 时间数组 As String
            Dim 动画时间 As String
            Dim 随机数 As Random
            ' With either position setting empty, the saved position, the open animation and the
            ' 显示窗口 flag are all skipped. The settings are converted to Integer implicitly, so
            ' non-numeric text throws and ends Load.
            If 窗体X <> "" And 窗体Y <> "" Then
                ' These two settings are used as the window's X and Y; if either is 0, 显示窗口 is
                ' set.
                Me.Location = New Point(窗体X, 窗体Y)
                ' "直接显示" does nothing here; the window only appears at the later Me.Show.
                If 动画方式 = "直接显示" Then
                ElseIf 动画方式 = "随机动画" Then
                    时间数组 = "300,500,1000,1500,2000,2500,3000,3500,4000,4500"
                    随机数 = New Random

                    随机序号 = 随机数.Next(10)
                    动画时间 = 时间数组.Split(","c)(随机序号)
                    ' Random.Next(10) returns 0 to 9, one index per entry of 时间数组. For example, 3
                    ' picks "1500", which converts to an animation time of 1500 ms.
                    AnimateWindow(Me.Handle, 动画时间, &H80000) 'AW_BLEND 淡入
                Else
                    ' Any other value is converted to the integer flags argument, and non-numeric
                    ' text throws here, skipping the size, TopMost, Show and version-timer steps
                    ' below.
                    AnimateWindow(Me.Handle, 500, 动画方式)
                End If
                If 窗体X = 0 Or 窗体Y = 0 Then
                    显示窗口 = True
                End If
            End If
            '显示窗体******************************************************
            Timer1隐藏窗口.Enabled = 显示窗口
            ' At 100 ms, Timer1隐藏窗口_Tick checks the mouse against the window about ten times a
            ' second.
            Timer1隐藏窗口.Interval = 100
            '设置窗体置顶
            Me.TopMost = True
            '加载高度，宽度
            If 窗体宽度 <> "" Then
                ' The width and height strings are converted implicitly. An empty setting keeps
                ' the size the form already had.
                Me.Width = 窗体宽度
            Else

            End If
            If 窗体高度 <> "" Then
                Me.Height = 窗体高度
            Else

            End If
            ' Shown only after the software list, notes, memo and placement are loaded, so the
            ' first visible frame already holds the data.
            Me.Show()
            ' The version check starts 10 seconds after the window is shown.
            Timer1版本检测.Interval = 10000
            ' Timer1版本检测_Tick disables the timer on its first tick, so this schedules exactly one
            ' automatic check per start.
            Timer1版本检测.Enabled = True
            程序已启动 = True
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' ReadConfigAll runs on every click before the password check. The settings dialog is modal,
    ''' so the main window waits until it closes.
    ''' </summary>
    Private Sub PictureBox1设置_Click(sender As Object, e As EventArgs) Handles PictureBox1设置.Click
        Try
            ReadConfigAll()
            ' When a password is set, a wrong entry closes nothing and opens nothing; the dialog
            ' simply does not appear.
            If 密码是否存在 Then
                If 输入密码 = 设置密码 Then
                    Dim 设置窗体 As New 软件设置
                    设置窗体.ShowDialog()
                End If
            Else
                Dim 设置窗体 As New 软件设置
                设置窗体.ShowDialog()
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Also serves TabControl1 drops and 添加路径, which wraps dialog results as a file drop. Each path
    ''' becomes one item: the base name goes in Name, a label of at most 6 characters plus "~" in
    ''' Text, and the path or shortcut target in Tag, with icons at the end of both image lists.
    ''' 进行排序 then saves and rebuilds the list.
    ''' </summary>
    Private Sub ListView1我的软件_DragDrop(sender As Object, e As DragEventArgs) Handles ListView1我的软件.DragDrop
        Try
            Dim Myitem As ListViewItem
            ' 进行排序 sits outside this check, so even a drop without files rewrites 软件列表.mbj from
            ' the current items.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim s As String()
                Dim i As Integer
                Dim Str As String
                s = e.Data.GetData(DataFormats.FileDrop)
                For i = 0 To s.Length - 1
                    Str = ""
                    ' Only the extension is stripped, e.g. "report.final.txt" has extension ".txt"
                    ' and gives "report.final".
                    If Path.GetExtension(s(i)) <> "" Then
                        ' Replace strips every occurrence of the extension text, not only the
                        ' trailing one.
                        Str = Path.GetFileName(s(i)).Replace(Path.GetExtension(s(i)), "")
                    Else
                        ' Folders and files without an extension keep their full name, e.g. a
                        ' dropped folder "C:\Tools" gives "Tools".
                        Str = Path.GetFileName(s(i))
                    End If

                    Myitem = New ListViewItem

                    ' Name keeps the untruncated base name, which the tray menu later uses as its
                    ' caption.
                    Myitem.Name = Str
                    If Str.Length > 6 Then
                        ' Labels keep 6 characters, e.g. "Notepad++" becomes "Notepa~"; the full
                        ' name stays in Name.
                        Myitem.Text = Microsoft.VisualBasic.Left(Str, 6) & "~"
                    Else
                        Myitem.Text = Str
                    End If

                    If s(i).Contains(".lnk") Then
                        Dim shell As WshShell
                        ' WshShell.CreateShortcut on an existing .lnk path reads that shortcut, so
                        ' the TargetPath below comes from the file and nothing is saved.
                        shell = New WshShellClass
                        Dim shortcut As IWshShortcut = shell.CreateShortcut(s(i).Trim())
                        ' Contains matches ".lnk" anywhere in the path; for a shortcut the Tag
                        ' holds its target, while the label and icon still come from the .lnk
                        ' file.
                        Myitem.Tag = shortcut.TargetPath
                    Else
                        Myitem.Tag = s(i)
                    End If
                    ' Icon failures are swallowed, so an item is still added when its icon cannot
                    ' be read.
                    Try
                        ImageList2我的软件小.ImageSize = New Size(24, 24)
                        ImageList2我的软件小.ColorDepth = ColorDepth.Depth24Bit
                        ImageList2我的软件小.Images.Add(FileAttributes.getIcon(s(i)).ToBitmap())
                        ImageList2我的软件大.ImageSize = New Size(32, 32)
                        ImageList2我的软件大.ColorDepth = ColorDepth.Depth32Bit
                        ImageList2我的软件大.Images.Add(FileAttributes.getIcon(s(i)).ToBitmap())
                        ' Setting ImageIndex after ImageKey makes the index govern; it points into
                        ' both lists because both get one image per item in step.
                        Myitem.ImageKey = ImageList2我的软件大.Images.Count - 1
                        Myitem.ImageIndex = ImageList2我的软件小.Images.Count - 1
                    Catch ex As Exception

                    End Try
                    ' New items are appended, and 进行排序 writes them in display order, so dropped
                    ' files are saved after the existing ones.
                    ListView1我的软件.Items.Add(Myitem)
                Next

            End If
            进行排序()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the list at start-up from 软件列表.mbj. 进行排序 writes that file as one encrypted Tag per
    ''' CRLF-ended line, in display order.
    ''' </summary>
    Public Sub 读取我的软件()
        Try
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\软件列表.mbj") Then
                Dim Myitem As ListViewItem
                Dim i As Integer
                ' Any other 默认视图 value leaves the view as it already is.
                If 默认视图 = "大图标" Then
                    ListView1我的软件.View = View.LargeIcon
                End If
                If 默认视图 = "小图标" Then
                    ListView1我的软件.View = View.SmallIcon
                End If
                Dim Str As String
                Str = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\软件列表.mbj")
                Dim st As String()
                ' The file is written with CRLF, so splitting on CR leaves a leading LF on each
                ' piece, which Trim removes before decrypting.
                st = Str.Split(vbCr)
                ' For two saved items the text "A\r\nB\r\n" splits into "A", "\nB" and "\n". After
                ' Trim the last piece is empty, so only non-empty decrypted text may create an
                ' item.
                For i = 0 To st.Length - 1

                    ' Decrypted with the same key literal that 进行排序 uses to encrypt each line.
                    Dim s = 解密数据(st(i).Trim(), DES密钥("DES_KEY_PLACEHOLDER"))
                    Dim shortcut As Object = Nothing
                    If s.Contains(".lnk") Then
                        Dim shell As WshShell
                        shell = New WshShellClass
                        shortcut = shell.CreateShortcut(s)
                    End If
                    If s <> "" Then
                        Dim u As String
                        u = ""
                        If Path.GetExtension(s) <> "" Then
                            u = Path.GetFileName(s).Replace(Path.GetExtension(s), "")
                        Else
                            u = Path.GetFileName(s)
                        End If
                        Myitem = New ListViewItem

                        Myitem.Name = u
                        If u.Length > 6 Then
                            Myitem.Text = Microsoft.VisualBasic.Left(u, 6) & "~"
                        Else
                            Myitem.Text = u
                        End If
                        If s.Contains(".lnk") Then
                            ' shortcut is declared Object, so TargetPath is resolved late-bound at
                            ' run time.
                            Myitem.Tag = shortcut.TargetPath
                        Else
                            Myitem.Tag = s
                        End If
                        ' Of the three item builders in this form, only this one sets ToolTipText.
                        Myitem.ToolTipText = u
                        Try
                            ImageList2我的软件小.ImageSize = New Size(24, 24)
                            ImageList2我的软件小.ColorDepth = ColorDepth.Depth24Bit
                            ImageList2我的软件小.Images.Add(FileAttributes.getIcon(s).ToBitmap())
                            ImageList2我的软件大.ImageSize = New Size(32, 32)
                            ImageList2我的软件大.ColorDepth = ColorDepth.Depth32Bit
                            ImageList2我的软件大.Images.Add(FileAttributes.getIcon(s).ToBitmap())

                            Myitem.ImageKey = ImageList2我的软件大.Images.Count - 1
                            Myitem.ImageIndex = ImageList2我的软件小.Images.Count - 1
                        Catch ex As Exception

                        End Try
                        ' Inserting at the line index keeps the items in file order.
                        ListView1我的软件.Items.Insert(i, Myitem)
                    End If

                Next
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' ContextMenuStrip1托盘右键_Opening attaches this handler to each tray entry it creates. The Tag
    ''' it copies there is the list item's path.
    ''' </summary>
    Private Sub 托盘软件_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Items with an empty Tag launch nothing.
        If i.Tag <> "" Then
            Process.Start(i.Tag)

        End If
    End Sub
    ''' <summary>
    ''' 每次进行排序
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub 进行排序()
        ' Works in two passes. First it saves every Tag, encrypted, in the current display order.
        ' Then it clears the list and both image lists and rebuilds each item and its icons from
        ' those Tags.
        Try
            ' The ListBox serves only as a scratch buffer for the Tags between the two passes.
            ListBox1我的软件排序.Items.Clear()
            Dim 所有的软件 As String
            所有的软件 = ""
            ' The ListBox holds the Tags in the current display order, so the saved file and the
            ' rebuilt view follow that order.
            For i = 0 To ListView1我的软件.Items.Count - 1
                ListBox1我的软件排序.Items.Add(ListView1我的软件.Items(i).Tag)
                所有的软件 = 所有的软件 & 加密数据(ListView1我的软件.Items(i).Tag, DES密钥("DES_KEY_PLACEHOLDER")) & vbCrLf
            Next
            ' The list file is fully overwritten before the view is rebuilt, so it is saved even
            ' if a rebuild step fails.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\软件列表.mbj", 所有的软件, False)

            ' Both image lists are cleared with the items, so icon indexes restart at 0 and again
            ' match each item's position.
            ListView1我的软件.Items.Clear()
            ImageList2我的软件大.Images.Clear()
            ImageList2我的软件小.Images.Clear()
            For i = 0 To ListBox1我的软件排序.Items.Count - 1
                ' The Tag goes through ToString and Trim, so leading or trailing spaces in a saved
                ' path are dropped on rebuild.
                Dim s As String = ListBox1我的软件排序.Items(i).ToString().Trim()
                If s <> "" Then
                    Dim u As String
                    u = ""
                    If Path.GetExtension(s) <> "" Then
                        u = Path.GetFileName(s).Replace(Path.GetExtension(s), "")
                    Else
                        u = Path.GetFileName(s)
                    End If
                    ' Names come from the saved Tag, which holds the resolved target for
                    ' shortcuts, so after a rebuild a dropped "App.lnk" shows the target file's
                    ' name instead.
                    Dim Myitem As ListViewItem
                    Myitem = New ListViewItem

                    Myitem.Name = u
                    If u.Length > 6 Then
                        ' The rebuild truncates with "..." while drop and load use "~", so the
                        ' label suffix changes after any rebuild.
                        Myitem.Text = Microsoft.VisualBasic.Left(u, 6) & "..."
                    Else
                        Myitem.Text = u
                    End If

                    ' Tag is set before the icon calls inside the same Try, so an icon failure
                    ' still leaves the item with its path.
                    Try
                        Myitem.Tag = s
                        ImageList2我的软件小.ImageSize = New Size(24, 24)
                        ImageList2我的软件小.ColorDepth = ColorDepth.Depth24Bit
                        ImageList2我的软件小.Images.Add(FileAttributes.getIcon(s).ToBitmap())
                        ImageList2我的软件大.ImageSize = New Size(32, 32)
                        ImageList2我的软件大.ColorDepth = ColorDepth.Depth32Bit
                        ImageList2我的软件大.Images.Add(FileAttributes.getIcon(s).ToBitmap())
                        Myitem.ImageKey = ImageList2我的软件大.Images.Count - 1
                        Myitem.ImageIndex = ImageList2我的软件小.Images.Count - 1
                    Catch ex As Exception

                    End Try
                    ListView1我的软件.Items.Insert(i, Myitem)
                End If
            Next
            ' Emptied again so no Tags stay in the buffer between rebuilds.
            ListBox1我的软件排序.Items.Clear()
            我的软件提示()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)

        End Try

    End Sub

#Region "我的软件"

    ''' <summary>
    ''' The list and the tab control share this handler so files can be dropped on either. Only
    ''' file-drop data is given the Copy effect.
    ''' </summary>
    Private Sub ListView1我的软件_DragEnter(sender As Object, e As DragEventArgs) Handles ListView1我的软件.DragEnter, TabControl1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TabControl1_DragDrop(sender As Object, e As DragEventArgs) Handles TabControl1.DragDrop
        ' The drop handler ignores sender, so forwarding the tab control's event adds files
        ' exactly as a drop on the list would.
        ListView1我的软件_DragDrop(sender, e)
    End Sub

    ''' <summary>把选中的路径像拖放一样加入我的软件</summary>
    Private Sub 添加路径(ByVal 路径 As String())
        ' The synthetic event carries only FileDrop data. Key state and coordinates are zero
        ' because the drop handler reads neither.
        ListView1我的软件_DragDrop(Me, New DragEventArgs(New DataObject(DataFormats.FileDrop, 路径), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Private Sub 添加程序ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加程序ToolStripMenuItem.Click
        Dim 对话框 As New OpenFileDialog With {.Multiselect = True}
        ' With Multiselect on, every chosen file becomes its own item in one pass of the drop
        ' handler.
        If 对话框.ShowDialog() = DialogResult.OK Then 添加路径(对话框.FileNames)
    End Sub

    Private Sub 添加目录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加目录ToolStripMenuItem.Click
        Dim 对话框 As New FolderBrowserDialog
        ' The folder is wrapped in a one-element array. Its item's Tag is the folder path, which
        ' Process.Start later receives when the item is opened.
        If 对话框.ShowDialog() = DialogResult.OK Then 添加路径({对话框.SelectedPath})
    End Sub

    Public Sub 我的软件提示()
        ' Called after each rebuild and at load, so the hint shows exactly when the list is empty.
        Label1我的软件提示.Visible = ListView1我的软件.Items.Count = 0
    End Sub

    Private Sub 打开选中ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打开选中ToolStripMenuItem.Click
        Try
            ' The Try is outside the loop, so the first path that fails to start stops the
            ' remaining selected items from opening.
            For Each 项 As ListViewItem In ListView1我的软件.SelectedItems
                Process.Start(项.Tag)
            Next
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub 打开ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打开ToolStripMenuItem.Click
        Try
            For Each 项 As ListViewItem In ListView1我的软件.SelectedItems
                ' Builds e.g. /select,"C:\Tools\a.exe", which opens the containing folder with
                ' that file highlighted. The quotes keep paths with spaces intact.
                Process.Start("explorer.exe", "/select,""" & 项.Tag & """")
            Next
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub 小图标排列ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 小图标排列ToolStripMenuItem.Click
        ' Only the live view changes. 默认视图 is not written here, so the next start uses the saved
        ' setting again.
        ListView1我的软件.View = View.SmallIcon
    End Sub

    Private Sub 大图标排列ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 大图标排列ToolStripMenuItem.Click
        ListView1我的软件.View = View.LargeIcon
    End Sub

    ''' <summary>
    ''' One handler for both menu items. Only the first selected item moves, and 进行排序 then saves the
    ''' new order.
    ''' </summary>
    Private Sub 移到最前ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 移到最前ToolStripMenuItem.Click, 移到最后ToolStripMenuItem.Click
        If ListView1我的软件.SelectedItems.Count = 0 Then Return
        Dim 项 As ListViewItem = ListView1我的软件.SelectedItems(0)
        ListView1我的软件.Items.Remove(项)
        ' Count is read after the Remove, so it already points past the last item. With 5 items,
        ' moving one to the end removes it (4 left) and inserts it at index 4.
        ListView1我的软件.Items.Insert(If(sender Is 移到最前ToolStripMenuItem, 0, ListView1我的软件.Items.Count), 项)
        进行排序()
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click
        ' The selection is copied to a list first, because removing items changes SelectedItems
        ' during the loop.
        For Each 项 As ListViewItem In ListView1我的软件.SelectedItems.Cast(Of ListViewItem)().ToList()
            ListView1我的软件.Items.Remove(项)
        Next
        进行排序()
    End Sub

#End Region

#Region "桌面便签"

    ''' <summary>启动时显示所有便签，嵌入桌面的放到桌面，今天的提醒放进提醒列表</summary>
    Public Sub 便签当期窗体()
        ' Each note feeds up to three places: a row in the 桌面便签 grid, a 显示便签 window through 显示到桌面
        ' when embedded, and a row in the 便签提醒 grid when its reminder date is today. One Try
        ' covers all notes, so a bad note stops the ones after it.
        Try
            Dim xml As XmlDocument = 便签文件()
            For Each 便签1 As XmlNode In xml.SelectNodes("set1便签箱/set1便签")
                Dim 时间 As String = 便签1("新建时间").InnerText
                Dim 显示内容 As String = 便签文字(便签1)
                ' The flag must be the exact text "True"; any other text counts as off.
                If 便签1("嵌入桌面").InnerText = "True" Then
                    显示内容 = "【" + 时间 + "】" + 显示内容
                    显示到桌面(便签1)
                Else
                    显示内容 = 时间 + 显示内容
                End If
                ' Rows.Add returns the new row's index, which is used to fetch the row for
                ' styling. Cell 0 holds the 便签号 that the edit, delete and show handlers look up.
                Dim 行 As DataGridViewRow = DataGridView1桌面便签.Rows(DataGridView1桌面便签.Rows.Add(便签1("便签号").InnerText, 显示内容, 便签1("背景颜色").InnerText, 便签1("字体颜色").InnerText))
                行.DefaultCellStyle.BackColor = 代码转颜色(便签1("背景颜色").InnerText)
                行.DefaultCellStyle.ForeColor = 代码转颜色(便签1("字体颜色").InnerText)
                ' AndAlso checks that the reminder date is non-empty before CDate runs. Only
                ' today's date is listed, so a reminder dated later does not fire during this
                ' session.
                If 便签1("提醒").InnerText = "True" AndAlso 便签1("提醒时间").InnerText <> "" AndAlso CDate(便签1("提醒时间").InnerText) = Now.Date Then
                    ' The second cell is the date, two spaces, the hour, "点" and the minute, e.g.
                    ' hour "9" and minute "30" give "<date>  9点30". Timer1便签提醒_Tick splits on
                    ' exactly these separators.
                    DataGridView1便签提醒.Rows.Add(便签1("便签号").InnerText, 便签1("提醒时间").InnerText + "  " + 便签1("时").InnerText + "点" + 便签1("分").InnerText)
                End If
            Next
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads 保存文件名 from disk on every call, so each handler works on the current file contents
    ''' rather than a cached copy.
    ''' </summary>
    Private Function 便签文件() As XmlDocument
        Dim xml As New XmlDocument
        xml.Load(保存文件名)
        Return xml
    End Function

    Private Function 查找便签(ByVal xml As XmlDocument, ByVal id As String) As XmlNode
        ' Returns the first note whose 便签号 equals id exactly, or Nothing when none matches.
        Return xml.SelectSingleNode("set1便签箱/set1便签[便签号='" + id + "']")
    End Function

    ''' <summary>便签的文字，加密保存的先解密</summary>
    Private Function 便签文字(ByVal 便签1 As XmlNode) As String
        ' Encrypted notes use their own key literal, separate from the one for the memo and the
        ' software list.
        If 便签1("是否加密").InnerText = "True" Then Return 解密数据(便签1("内容").InnerText, DES密钥("ss2466s5fd0D"))
        Return 便签1("内容").InnerText
    End Function

    Private Sub 显示到桌面(ByVal 便签1 As XmlNode)
        ' The window is added to 桌面便签集合 before Show, so delete and show-again can find it. Val
        ' reads the leading number of a coordinate, e.g. "120px" gives 120 and non-numeric text
        ' gives 0.
        Dim 显示便签1 As New 显示便签
        显示便签1.内容 = 便签文字(便签1)
        显示便签1.便签id = 便签1("便签号").InnerText
        显示便签1.背景1 = 便签1("背景颜色").InnerText
        显示便签1.背景 = 代码转颜色(显示便签1.背景1)
        显示便签1.字体1 = 便签1("字体颜色").InnerText
        显示便签1.字体 = 代码转颜色(显示便签1.字体1)
        显示便签1.针头 = If(便签1("针头").InnerText = "无", 0, 1)
        显示便签1.Label1时间.Text = 便签1("新建时间").InnerText
        显示便签1.位置X = Val(便签1("x坐标").InnerText)
        显示便签1.位置Y = Val(便签1("y坐标").InnerText)
        桌面便签集合.Add(显示便签1)
        显示便签1.Show()
    End Sub

    Private Sub 添加新便签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加新便签ToolStripMenuItem.Click
        Dim 便签1 As New 便签
        便签1.Show()
    End Sub

    Private Sub 编辑便签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 编辑便签ToolStripMenuItem.Click
        Try
            If DataGridView1桌面便签.CurrentRow Is Nothing Then Return
            ' Cell 0 holds the note's 便签号, so the edit form is filled from the note as currently
            ' stored in the file.
            Dim 便签1 As XmlNode = 查找便签(便签文件(), DataGridView1桌面便签.CurrentRow.Cells(0).Value)
            Dim 窗体 As New 便签
            窗体.便签id = 便签1("便签号").InnerText
            窗体.内容 = 便签文字(便签1)
            窗体.便签时间 = 便签1("新建时间").InnerText
            窗体.Button1确定添加.Text = "确定修改"
            窗体.CheckBox1嵌入桌面.Checked = 便签1("嵌入桌面").InnerText = "True"
            窗体.ComboBox1背景颜色选择.Text = 便签1("背景颜色").InnerText
            窗体.ComboBox1字体颜色.Text = 便签1("字体颜色").InnerText
            窗体.ComboBox1便签针头.Text = 便签1("针头").InnerText
            窗体.CheckBox1提醒.Checked = 便签1("提醒").InnerText = "True"
            窗体.DateTimePicker1日期.CustomFormat = "yyyy-MM-dd"
            窗体.DateTimePicker1日期.Format = DateTimePickerFormat.Custom
            ' Without a stored reminder date, the picker keeps its default value and Checked is
            ' not set.
            If 便签1("提醒时间").InnerText <> "" Then
                窗体.DateTimePicker1日期.Value = CDate(便签1("提醒时间").InnerText)
                窗体.DateTimePicker1日期.Checked = True
            End If
            窗体.TextBox1时.Text = 便签1("时").InnerText
            窗体.TextBox1分.Text = 便签1("分").InnerText
            窗体.Show()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub 删除便签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除便签ToolStripMenuItem.Click
        Try
            If DataGridView1桌面便签.CurrentRow Is Nothing Then Return
            Dim id As String = DataGridView1桌面便签.CurrentRow.Cells(0).Value
            Dim xml As XmlDocument = 便签文件()
            Dim 便签1 As XmlNode = 查找便签(xml, id)
            ' The XML is saved before any grid or window changes, so if the save throws, the note
            ' stays listed everywhere.
            If 便签1 IsNot Nothing Then 便签1.ParentNode.RemoveChild(便签1)
            xml.Save(保存文件名)
            DataGridView1桌面便签.Rows.Remove(DataGridView1桌面便签.CurrentRow)
            ' The matching reminder rows are copied to a list before removal, so the grid
            ' collection is not changed while it is being enumerated.
            For Each 行 As DataGridViewRow In DataGridView1便签提醒.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells(0).Value = id).ToList()
                DataGridView1便签提醒.Rows.Remove(行)
            Next
            ' Every open window with this id is closed and dropped from 桌面便签集合, not only the first
            ' one.
            For Each 窗口 As 显示便签 In 桌面便签集合.Where(Function(f) f.便签id = id).ToList()
                窗口.Close()
                桌面便签集合.Remove(窗口)
            Next
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub 显示本便签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示本便签ToolStripMenuItem.Click
        Try
            If DataGridView1桌面便签.CurrentRow Is Nothing Then Return
            Dim id As String = DataGridView1桌面便签.CurrentRow.Cells(0).Value
            ' Disposed windows are skipped. Closing a modeless form disposes it, so a note whose
            ' window was closed is recreated from the file.
            Dim 已显示 As 显示便签 = 桌面便签集合.FirstOrDefault(Function(f) f.便签id = id AndAlso Not f.IsDisposed)
            If 已显示 IsNot Nothing Then
                已显示.Show()
                已显示.Activate()
            Else
                显示到桌面(查找便签(便签文件(), id))
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>到了提醒的日期和时分，弹出提醒并从提醒列表去掉</summary>
    Private Sub Timer1便签提醒_Tick(sender As Object, e As EventArgs) Handles Timer1便签提醒.Tick
        ' Given "<date>  9点30", the hour and minute are added to midnight of that date, and the
        ' reminder fires on the first tick at or after 09:30. Val turns an empty hour or minute
        ' into 0.
        Try
            ' Rows are copied to a list because due rows are removed inside the loop.
            For Each 行 As DataGridViewRow In DataGridView1便签提醒.Rows.Cast(Of DataGridViewRow)().ToList()
                Dim 时间 As String() = Split(行.Cells(1).Value, "  ")
                Dim 时分 As String() = 时间(1).Split("点"c)
                If Now >= CDate(时间(0)).AddHours(Val(时分(0))).AddMinutes(Val(时分(1))) Then
                    ' The row is removed before the popup opens, so each reminder fires once per
                    ' session.
                    DataGridView1便签提醒.Rows.Remove(行)
                    Dim 提醒1 As New 提醒
                    提醒1.RichTextBox1.Text = 便签文字(查找便签(便签文件(), 行.Cells(0).Value))
                    提醒1.Show()
                End If
            Next
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>工作区的高度和宽度</summary>
    Public Shared ReadOnly Property 最大高度 As Integer
        Get
            ' WorkingArea of the primary screen excludes the taskbar. Shared, so these can be read
            ' without a Form1 instance.
            Return Screen.PrimaryScreen.WorkingArea.Height
        End Get
    End Property

    Public Shared ReadOnly Property 最大宽度 As Integer
        Get
            Return Screen.PrimaryScreen.WorkingArea.Width
        End Get
    End Property

#End Region

#Region "我的网址"

    ''' <summary>读取设置，生成收藏夹网页</summary>
    Public Sub 加载的时候排序()
        ' ReadConfigAll runs before the favourites page is generated.
        ReadConfigAll()
        刷新收藏夹()
    End Sub

    Private Sub 添加网址ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加网址ToolStripMenuItem.Click
        Dim 收藏夹1 As New 收藏夹
        收藏夹1.Show()
    End Sub

    ''' <summary>
    ''' Both view items share this handler. The large-icon flag is True only when the large-icon
    ''' item was clicked, and the page is regenerated at once.
    ''' </summary>
    Private Sub 小图标显示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 小图标显示ToolStripMenuItem.Click, 大图标显示ToolStripMenuItem.Click
        收藏夹大图标 = sender Is 大图标显示ToolStripMenuItem
        刷新收藏夹()
    End Sub

    ''' <summary>编辑链接打开收藏夹修改该条，其他网址用浏览器打开</summary>
    Private Sub WebBrowser1我的网址_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1我的网址.Navigating
        Try
            ' A link such as edit:12345 has AbsolutePath "12345", giving the condition
            ' [更新时间='12345'] to find that favourite.
            If e.Url.Scheme = "edit" Then
                e.Cancel = True
                ' The same condition is stored in the button's Tag for the 收藏夹 form.
                Dim 条件 As String = "[更新时间='" & e.Url.AbsolutePath & "']"
                Dim xml As New XmlDocument
                xml.Load(收藏夹路径)
                Dim 条目 As XmlNode = xml.SelectSingleNode("/" & 收藏夹根 & "/浏览访问" & 条件)
                Dim 收藏夹1 As New 收藏夹
                收藏夹1.TextBox1名称.Text = 解密数据(条目("名称").InnerText, DES密钥("20099998"))
                收藏夹1.TextBox1网址.Text = 解密数据(条目("网址").InnerText, DES密钥("20099998"))
                收藏夹1.TextBox1排序.Text = 条目("排序").InnerText
                收藏夹1.Button1确定添加.Text = "确定修改"
                收藏夹1.Button1确定添加.Tag = 条件
                收藏夹1.Show()
            ElseIf Not e.Url.IsFile Then
                e.Cancel = True
                Process.Start(e.Url.ToString())
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

#End Region

#Region "设置、锁定、备忘录、皮肤"

    ''' <summary>
    ''' Controls listed here are hidden. Adding a control to the list locks it, and removing it
    ''' unlocks it.
    ''' </summary>
    Private 已锁定 As New List(Of Control)

    Private Sub PictureBox2我的软件加密_Click(sender As Object, e As EventArgs) Handles PictureBox2我的软件加密.Click
        锁定(ListView1我的软件)
    End Sub

    Private Sub PictureBox我的网址加密_Click(sender As Object, e As EventArgs) Handles PictureBox我的网址加密.Click
        锁定(WebBrowser1我的网址)
    End Sub

    ''' <summary>隐藏列表；再点一次显示，设了密码要先输对密码</summary>
    Private Sub 锁定(ByVal 列表 As Control)
        ' The first click always hides the control. A later click shows it only when no password
        ' is set or the entered one matches; otherwise it stays locked.
        If Not 已锁定.Contains(列表) Then
            已锁定.Add(列表)
            列表.Visible = False
        ElseIf Not 密码是否存在 OrElse 输入密码 = 设置密码 Then
            已锁定.Remove(列表)
            列表.Visible = True
        End If
    End Sub

    Private Sub RichTextBox1备忘录_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1备忘录.TextChanged
        If Not 程序已启动 Then Return
        Try
            ' Each text change rewrites the whole encrypted memo file, so 备忘录.dat always matches
            ' the box.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\备忘录.dat", 加密数据(RichTextBox1备忘录.Text, DES密钥("DES_KEY_PLACEHOLDER")), False)
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub PictureBox1换皮肤_Click(sender As Object, e As EventArgs) Handles PictureBox1换皮肤.Click
        Dim 对话框 As New OpenFileDialog
        If 对话框.ShowDialog() = DialogResult.OK Then
            ' The path is saved before it is applied, so Form1_Load picks the same skin on the
            ' next start.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\皮肤.dll", 对话框.FileName, False)
            SkinEngine1.SkinFile = 对话框.FileName
        End If
    End Sub

#End Region

#Region "工具箱、托盘、窗口"

    ''' <summary>打开网站或Windows自带程序，目标在各图标的Tag里</summary>
    Private Sub 快捷方式_Click(sender As Object, e As EventArgs) Handles PictureBox1淘宝.Click, PictureBox1京东.Click, PictureBox1当当购物.Click, PictureBox1卓越网购物.Click, PictureBox1天猫.Click, PictureBox1支付宝.Click, PictureBox2财付通.Click, PictureBox1百度一下.Click, PictureBox1打开谷歌.Click, PictureBox1查询快递.Click, PictureBox1我的电脑.Click, PictureBox1计算器.Click, PictureBox2IE浏览器.Click, PictureBox2cmd.Click
        ' All these picture boxes share this handler. Each box's Tag is passed as-is to
        ' Process.Start, so an address opens in the default browser and a program name runs that
        ' program.
        Try
            Process.Start(CStr(CType(sender, Control).Tag))
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>显示给用户并放到剪贴板</summary>
    Private Sub 显示并复制(ByVal 文本 As String)
        ' Copied first, then shown; the text is on the clipboard while the message box is still
        ' open.
        Clipboard.SetText(文本)
        MsgBox(文本)
    End Sub

    Private Sub PictureBox1玩转颜色_Click(sender As Object, e As EventArgs) Handles PictureBox1玩转颜色.Click
        Dim 对话框 As New ColorDialog
        ' Only the red, green and blue bytes are passed, so the alpha of the chosen colour is
        ' ignored.
        If 对话框.ShowDialog() = DialogResult.OK Then 显示并复制(颜色转代码(对话框.Color.R, 对话框.Color.G, 对话框.Color.B))
    End Sub

    Private Sub PictureBox1汉字转拼音_Click(sender As Object, e As EventArgs) Handles PictureBox1汉字转拼音.Click
        Dim 文本 As String = InputBox("请输入汉字", "汉字转拼音")
        ' InputBox returns an empty string on Cancel, so nothing is converted or copied.
        If 文本 <> "" Then 显示并复制(汉字转拼音(文本))
    End Sub

    Private Sub PictureBox1html转js_Click(sender As Object, e As EventArgs) Handles PictureBox1html转js.Click
        ' CR characters are removed before splitting on LF, so both CRLF and LF text give clean
        ' lines. Blank lines are dropped.
        Dim 行 = Clipboard.GetText().Replace(vbCr, "").Split(vbLf).Where(Function(x) x.Trim() <> "")
        ' Backslashes are escaped before quotes; the other order would double the backslashes just
        ' added for quotes. E.g. He said "hi" becomes document.write("He said \"hi\"");
        If 行.Any() Then 显示并复制(String.Join(vbCrLf, 行.Select(Function(x) "document.write(""" & x.Replace("\", "\\").Replace("""", "\""") & """);")))
    End Sub

    Private Sub PictureBox1截取屏幕到剪贴板_Click(sender As Object, e As EventArgs) Handles PictureBox1截取屏幕到剪贴板.Click
        ' Only the primary screen is captured.
        Dim 屏幕 As Rectangle = Screen.PrimaryScreen.Bounds
        ' The clipboard keeps the image, so it is not disposed here.
        Dim 图 As New Bitmap(屏幕.Width, 屏幕.Height)
        Using g As Graphics = Graphics.FromImage(图)
            ' Copies from the screen origin to 0,0 of the bitmap, so the image matches the screen
            ' pixel for pixel.
            g.CopyFromScreen(屏幕.Location, Point.Empty, 屏幕.Size)
        End Using
        Clipboard.SetImage(图)
        MsgBox("已截取屏幕到剪贴板")
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Only hides the window; the tray menu's 返回程序 brings it back.
        Me.Hide()
    End Sub

    Private Sub 返回程序ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 返回程序ToolStripMenuItem.Click
        Me.Show()
        ' Activation is deferred to the timer's tick, which runs after Show has been processed.
        Timer1窗口获得焦点.Enabled = True
    End Sub

    Private Sub Timer1窗口获得焦点_Tick(sender As Object, e As EventArgs) Handles Timer1窗口获得焦点.Tick
        ' One-shot: the timer disables itself before activating, so focus is taken once per 返回程序
        ' click.
        Timer1窗口获得焦点.Enabled = False
        Me.Activate()
    End Sub

    Private Sub 退出程序ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 退出程序ToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>托盘菜单打开时，在返回程序上面列出我的软件</summary>
    Private Sub ContextMenuStrip1托盘右键_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1托盘右键.Opening
        ' Removes every entry above 返回程序, i.e. the ones added on the previous opening, so the
        ' software entries are not duplicated.
        While ContextMenuStrip1托盘右键.Items(0) IsNot 返回程序ToolStripMenuItem
            ContextMenuStrip1托盘右键.Items.RemoveAt(0)
        End While
        For i As Integer = 0 To ListView1我的软件.Items.Count - 1
            ' The caption is the untruncated Name and the Tag is the item's path. Inserting at i
            ' lists them above 返回程序 in list order.
            Dim 项 As New ToolStripMenuItem(ListView1我的软件.Items(i).Name) With {.Tag = ListView1我的软件.Items(i).Tag}
            AddHandler 项.Click, AddressOf 托盘软件_Click
            ContextMenuStrip1托盘右键.Items.Insert(i, 项)
        Next
    End Sub

    ''' <summary>窗口停在屏幕上边或左边时，鼠标离开就缩进去只留一条边，碰到那条边再出来</summary>
    Private Sub Timer1隐藏窗口_Tick(sender As Object, e As EventArgs) Handles Timer1隐藏窗口.Tick
        ' MousePosition and Bounds are both screen coordinates, so Contains tells whether the
        ' pointer is over the window.
        Dim 鼠标在窗口 As Boolean = Me.Bounds.Contains(MousePosition)
        ' The top edge wins over the left. With Height 600 the window moves to Top -597, leaving a
        ' 3-pixel strip; a pointer on that strip is inside Bounds, so the next tick restores Top
        ' 0.
        If Me.Top <= 0 Then
            Me.Top = If(鼠标在窗口, 0, 3 - Me.Height)
        ElseIf Me.Left <= 0 Then
            Me.Left = If(鼠标在窗口, 0, 3 - Me.Width)
        End If
    End Sub

    Private Sub Timer1刷新网站_Tick(sender As Object, e As EventArgs) Handles Timer1刷新网站.Tick
        ' Reloads the page on every tick of Timer1刷新网站.
        WebBrowser1打开网站.Refresh()
    End Sub

    Private Sub Timer自动点击_Tick(sender As Object, e As EventArgs) Handles Timer自动点击.Tick
        ' The timer switches itself off on its first tick while 广告 is empty.
        If 广告 = "" Then Timer自动点击.Enabled = False
    End Sub

#End Region

#Region "版本"

    ''' <summary>
    ''' Written only inside 检测版本's Invoke call, on the UI thread. It stays empty until a newer
    ''' version is found.
    ''' </summary>
    Private 下载地址 As String = ""

    Public Sub 版本验证()
        Label版本.Text = "版本 " & GetType(Form1).Assembly.GetName().Version.ToString()
    End Sub

    ''' <summary>从更新地址读最新版本和下载地址，在状态栏显示有没有新版本</summary>
    Public Sub 检测版本()
        Try
            ' With no update address, the method returns and the status text stays unchanged.
            If 更新地址 = "" Then Return
            Dim 行 As String() = New Net.WebClient().DownloadString(更新地址).Split(vbLf).Select(Function(x) x.Trim()).Where(Function(x) x <> "" AndAlso Not x.StartsWith("#")).ToArray()
            ' Version compares part by part, so "1.3" is newer than 1.2.0.0. Text that is not a
            ' version makes the constructor throw, and the error is only logged.
            Dim 有新版本 As Boolean = New Version(行(0)) > GetType(Form1).Assembly.GetName().Version
            ' Invoke blocks this worker thread until the UI thread has run the update.
            Me.Invoke(Sub()
                          ' 行(1) is read only when a newer version is found. A file with just a
                          ' version line then throws, and the error reaches the Catch below
                          ' through Invoke.
                          If 有新版本 Then 下载地址 = 行(1)
                          ToolStripStatusLabel2.Text = If(有新版本, "发现新版本 " & 行(0) & "，点击下载", "已是最新版本")
                      End Sub)
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        ' Reuses the timer handler, so a manual check also runs on a worker thread.
        Timer1版本检测_Tick(sender, e)
    End Sub

    Private Sub ToolStripStatusLabel2_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel2.Click
        Try
            ' Stays inert until 检测版本 has stored a download address.
            If 下载地址 <> "" Then Process.Start(下载地址)
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

#End Region
End Class
