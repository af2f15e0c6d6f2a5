Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

' Runs the tests on one STA thread (My.Forms keeps one Form1 a thread), starts the main window as
' the program does, and answers the dialogs that the program opens.
Public Module 界面
    Private ReadOnly 队列 As New BlockingCollection(Of Action)
    Private ReadOnly 应答 As New List(Of Func(Of Form, Boolean))
    Public ReadOnly 消息 As New List(Of String)
    Public ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "lorbenor测试")
    Private Const 私有 As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Sub New()
        开线程(Sub()
            For Each a In 队列.GetConsumingEnumerable()
                a()
            Next
        End Sub)
    End Sub

    Private Sub 开线程(动作 As ThreadStart)
        Dim t As New Thread(Sub()
            应答器()
            动作()
        End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    ' Runs a test on the UI thread, or with 另一线程 on a new one of its own.
    Public Sub 运行(测试 As Action, Optional 另一线程 As Boolean = False)
        Dim 错误 As Exception = Nothing
        Dim 完成 As New ManualResetEventSlim
        Dim 包装 As ThreadStart = Sub()
            Try
                测试()
            Catch ex As Exception
                错误 = ex
            End Try
            完成.Set()
        End Sub
        If 另一线程 Then 队列.Add(AddressOf 关闭窗口) : 开线程(包装) Else 队列.Add(AddressOf 包装.Invoke)
        完成.Wait()
        If 错误 IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(错误).Throw()
    End Sub

    ' Runs a test on the UI thread with the main window started anew.
    Public Sub 运行(测试 As Action(Of Form1))
        运行(Sub() 测试(新启动()))
    End Sub

    ' Closes message boxes, keeping their text, and hands other modal windows to the answers.
    Private Sub 应答器()
        AddHandler New Windows.Forms.Timer With {.Interval = 30, .Enabled = True}.Tick, AddressOf 应答一次
    End Sub

    Private Sub 应答一次(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                消息.Add(String.Join(" ", f.GetType().GetFields(私有).Select(Function(x) TryCast(x.GetValue(f), String))))
                f.Close()
            ElseIf f.Modal Then
                应答.Remove(应答.FirstOrDefault(Function(回答) 回答(f)))
            End If
        Next
    End Sub

    ' Answers the next modal window of type T.
    Public Sub 回答(Of T As Form)(动作 As Action(Of T))
        应答.Add(Function(f) TypeOf f Is T AndAlso 做(Sub() 动作(f)))
    End Sub

    Private Function 做(动作 As Action) As Boolean
        动作()
        Return True
    End Function

    ' Answers the next common dialog of type T with OK; a file dialog through its name box.
    Public Sub 选择(Of T As CommonDialog)(设置 As Action(Of T))
        应答.Add(Function(f)
            Dim d = TryCast(f.GetType().GetField("owner", 私有)?.GetValue(f), T)
            If d Is Nothing Then Return False
            设置(d)
            If TypeOf d Is FileDialog Then
                CType(GetType(FileDialog).GetField("fileNameComboBox", 私有).GetValue(d), ComboBox).Text = CType(d, Object).FileName
                CType(GetType(FileDialog).GetField("openSaveButton", 私有).GetValue(d), Button).PerformClick()
            Else
                f.DialogResult = DialogResult.OK
            End If
            Return True
        End Function)
    End Sub

    ' Types the text into the next input box and presses OK.
    Public Sub 输入(文本 As String)
        应答.Add(Function(f) f.GetType() Is GetType(Form) AndAlso 做(Sub()
            f.Controls.OfType(Of TextBox)().First().Text = 文本
            f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        End Sub))
    End Sub

    Public Sub 关闭窗口()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        桌面便签集合.Clear()
        应答.Clear()
        消息.Clear()
    End Sub

    ' Closes every window and starts the main window again; 清空 starts it with no files.
    Public Function 新启动(Optional 清空 As Boolean = True) As Form1
        关闭窗口()
        If 清空 Then
            For Each 文件 In {"便签.xml", "收藏夹.xml", "收藏夹.html", "软件列表.mbj", "皮肤.dll", "备忘录.dat", "错误日志.txt", "设置/设置.ini", "记录.txt"}
                File.Delete(程序文件路径(文件))
            Next
            If Directory.Exists(目录) Then Directory.Delete(目录, True)
            Directory.CreateDirectory(目录)
            收藏夹大图标 = False
        End If
        主窗体.Show()
        等待(200)
        Return 主窗体
    End Function

    Public Sub 等待(毫秒 As Integer)
        Dim 结束 = Now.AddMilliseconds(毫秒)
        While Now < 结束
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    Public Function 等到(条件 As Func(Of Boolean)) As Boolean
        Dim 结束 = Now.AddSeconds(10)
        While Not 条件() AndAlso Now < 结束
            等待(20)
        End While
        Return 条件()
    End Function

    ' Calls a control's protected event raiser, as the user's action would.
    Public Sub 调用(对象 As Object, 名称 As String, 参数 As Object)
        对象.GetType().GetMethods(私有 Or BindingFlags.Public).First(Function(m) m.Name = 名称).Invoke(对象, {参数})
    End Sub

    Public Sub 点击(图标 As PictureBox)
        调用(图标, "OnClick", EventArgs.Empty)
    End Sub

    ' Drags the paths over the control and drops them; gives the effect the drag got.
    Public Function 拖放(控件 As Control, ParamArray 路径 As String()) As DragDropEffects
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, 路径), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        调用(控件, "OnDragEnter", e)
        调用(控件, "OnDragDrop", e)
        Return e.Effect
    End Function

    ' Writes a program on PATH that adds its name and arguments to 记录.txt.
    Public Function 记录程序(名称 As String) As String
        Dim 路径 = Path.Combine(目录, 名称)
        File.WriteAllText(路径, "#!/bin/sh" & vbLf & "echo ""$(basename ""$0"") $*"" >> """ & 程序文件路径("记录.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & 路径 & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", 目录 & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return 路径
    End Function

    Public Function 记录() As String
        等到(Function() File.Exists(程序文件路径("记录.txt")))
        Return File.ReadAllText(程序文件路径("记录.txt")).Trim()
    End Function

    Public Function 日志() As String
        Return File.ReadAllText(程序文件路径("错误日志.txt"))
    End Function

    Public Function 程序文件路径(名称 As String) As String
        Return Path.Combine(Application.StartupPath, 名称)
    End Function
End Module
