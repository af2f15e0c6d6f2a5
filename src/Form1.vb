Option Explicit On
Imports System.IO
Imports IWshRuntimeLibrary
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim 显示窗口 As Boolean

    Public Declare Function AnimateWindow Lib "user32" _
    (ByVal hwnd As IntPtr, _
    ByVal dwTime As Integer, ByVal dwFlags As Integer) As Boolean
    Public han As IntPtr
    Dim 程序已启动 As Boolean
    Dim 广告 As String

    Private Sub Timer1版本检测_Tick(sender As Object, e As EventArgs) Handles Timer1版本检测.Tick
        Try
            ' The timer is stopped first so the check runs once per enable, and it runs on its own
            ' thread so the window is not blocked.
            Timer1版本检测.Enabled = False
            Dim t As New Threading.Thread(AddressOf 检测版本)
            t.Start()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try

    End Sub


    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Hide()

            '防止重复启动
            Dim mProcStartInfo As Process = Process.GetCurrentProcess()
            Dim mProcess As Process() = Process.GetProcessesByName(mProcStartInfo.ProcessName)
            Dim IsOpen As Boolean

            ' GetProcessesByName includes this process, so an upper bound above 0 means a second
            ' copy with the same name is already running and this one exits.
            IsOpen = (UBound(mProcess, 1) > 0)
            If IsOpen Then
                MsgBox("软件已经在运行啦！")
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
            '防止重复启动****************************************

            '主窗体句柄
            han = Me.Handle
            '主窗体句柄

            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\皮肤.dll") Then
            Else
                ' On first run the file is created holding its own path, so the skin engine is
                ' pointed at 皮肤.dll itself until the file holds another skin path.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\皮肤.dll", Application.StartupPath & "\皮肤.dll", False)
            End If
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
                WebBrowser1点广击告.Visible = False
                ' The hidden browser's height is given to the panel so no blank strip is left.
                Panel1.Height = Panel1.Height + WebBrowser1点广击告.Height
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
                Dim 背景图 As Image
                背景图 = Image.FromFile(Application.StartupPath & "\背景.jpg")
                ListView1我的软件.BackgroundImage = 背景图
                ListView1我的软件.BackgroundImageTiled = False
                背景图.Dispose()
            End If
            Timer1便签提醒.Interval = 100
            Timer1便签提醒.Enabled = True
            '显示窗体
            Dim 设置 As Integer
            Dim 时间数组 As String
            Dim 序号 As String
            Dim RandoM As Random
            Dim 鼠标位置 As Point
            If 启动方式.ToString <> "" And 动画速度.ToString <> "" Then
                鼠标位置 = MousePosition
                ' These two settings are used as the window's X and Y; if either is 0, 显示窗口 is
                ' set.
                Me.Location = New Point(启动方式, 动画速度)
                If 动画方式 = "直接显示" Then
                ElseIf 动画方式 = "随机动画" Then
                    时间数组 = "300,500,1000,1500,2000,2500,3000,3500,4000,4500"
                    RandoM = New Random

                    设置 = RandoM.Next(10)
                    序号 = 时间数组.Split(","c)(设置)
                    AnimateWindow(Me.Handle, 500, 序号)
                Else
                    ' Any other value is converted to the integer flags argument, and non-numeric
                    ' text throws here, skipping the size, TopMost, Show and version-timer steps
                    ' below.
                    AnimateWindow(Me.Handle, 500, 动画方式)
                End If
                If 启动方式 = 0 Or 动画速度 = 0 Then
                    显示窗口 = True
                End If
            End If
            '显示窗体******************************************************
            Timer1隐藏窗口.Enabled = False
            Timer1隐藏窗口.Interval = 100
            '设置窗体置顶
            Me.TopMost = True
            '加载高度，宽度
            If 窗体宽度 <> "" Then
                Me.Width = 窗体宽度
            Else

            End If
            If 窗体高度 <> "" Then
                Me.Height = 窗体高度
            Else

            End If
            Me.Show()
            ' The version check starts 10 seconds after the window is shown.
            Timer1版本检测.Interval = 10000
            Timer1版本检测.Enabled = True
            程序已启动 = True
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    Private Sub PictureBox1设置_Click(sender As Object, e As EventArgs) Handles PictureBox1设置.Click
        Try
            ReadConfigAll()
            ' When a password is set, a wrong entry closes nothing and opens nothing; the dialog
            ' simply does not appear.
            If 密码是否存在 Then
                If tb_pwd = 设置密码 Then
                    Dim Form2sett As New 软件设置
                    Form2sett.ShowDialog()
                End If
            Else
                Dim Form2sett As New 软件设置
                Form2sett.ShowDialog()
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)

        End Try

    End Sub
    Private Sub ListView1我的软件_DragDrop(sender As Object, e As DragEventArgs) Handles ListView1我的软件.DragDrop
        Try
            Dim Myitem As ListViewItem
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim s As String()
                Dim i As Integer
                Dim Str As String
                s = e.Data.GetData(DataFormats.FileDrop)
                For i = 0 To s.Length - 1
                    Str = ""
                    If Path.GetExtension(s(i)) <> "" Then
                        ' Replace strips every occurrence of the extension text, not only the
                        ' trailing one.
                        Str = Path.GetFileName(s(i)).Replace(Path.GetExtension(s(i)), "")
                    Else
                        Str = Path.GetFileName(s(i))
                    End If

                    Myitem = New ListViewItem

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
                        shell = New WshShellClass
                        Dim shortcut As IWshShortcut = shell.CreateShortcut(s(i).Trim())
                        ' Contains matches ".lnk" anywhere in the path; for a shortcut the Tag
                        ' holds its target, while the label and icon still come from the .lnk
                        ' file.
                        Myitem.Tag = shortcut.TargetPath
                    Else
                        Myitem.Tag = s(i)
                    End If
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
                    ListView1我的软件.Items.Add(Myitem)
                Next

            End If
            进行排序()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    Public Sub 读取我的软件()
        Try
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\软件列表.mbj") Then
                Dim Myitem As ListViewItem
                Dim i As Integer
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
                For i = 0 To st.Length - 1

                    Dim s = 解密数据(st(i).ToString.Trim(), DES密钥("DES_KEY_PLACEHOLDER"))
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
                            Myitem.Tag = shortcut.TargetPath
                        Else
                            Myitem.Tag = s
                        End If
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
                        ListView1我的软件.Items.Insert(i, Myitem)
                    End If

                Next
            End If
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
    Private Sub ToolStripMenuItem3Click(ByVal sender As Object, ByVal e As System.EventArgs)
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
        Try
            ListBox1我的软件排序.Items.Clear()
            Dim 所有的软件 As String
            所有的软件 = ""
            ' The ListBox holds the Tags in the current display order, so the saved file and the
            ' rebuilt view follow that order.
            For i = 0 To ListView1我的软件.Items.Count - 1
                ListBox1我的软件排序.Items.Add(ListView1我的软件.Items(i).Tag)
                所有的软件 = 所有的软件 & 加密数据(ListView1我的软件.Items(i).Tag, DES密钥("DES_KEY_PLACEHOLDER")) & vbCrLf
            Next
            Dim str As String
            str = 所有的软件
            ' The list file is fully overwritten before the view is rebuilt, so it is saved even
            ' if a rebuild step fails.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\软件列表.mbj", str, False)

            ' Both image lists are cleared with the items, so icon indexes restart at 0 and again
            ' match each item's position.
            ListView1我的软件.Items.Clear()
            ImageList2我的软件大.Images.Clear()
            ImageList2我的软件小.Images.Clear()
            For i = 0 To ListBox1我的软件排序.Items.Count - 1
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
            ListBox1我的软件排序.Items.Clear()
            我的软件提示()
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)

        End Try

    End Sub
End Class
