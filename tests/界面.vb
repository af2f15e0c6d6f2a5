Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests on one STA thread (My.Forms keeps one Form1 per thread), starts and restarts
''' the program's main window as the program does, and answers the dialogs it opens.
''' </summary>
Public Module 界面
    Private ReadOnly 队列 As New BlockingCollection(Of Action)
    Private ReadOnly 应答 As New List(Of Func(Of Form, Boolean))
    Public ReadOnly 消息 As New List(Of String)
    Public ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "lorbenor测试")
    Private ReadOnly 程序文件 As String() = {"便签.xml", "收藏夹.xml", "收藏夹.html", "软件列表.mbj", "皮肤.dll", "备忘录.dat", "错误日志.txt", "设置\设置.ini", "记录.txt"}

    Sub New()
        Dim t As New Thread(Sub()
                                应答器()
                                For Each a As Action In 队列.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>Runs a test on the UI thread; t says to run it on a thread of its own.</summary>
    Public Sub 运行(ByVal 测试 As Action, Optional ByVal 另一线程 As Boolean = False)
        Dim 错误 As Exception = Nothing
        Dim 完成 As New ManualResetEventSlim
        Dim 包装 As Action = Sub()
                               Try
                                   测试()
                               Catch ex As Exception
                                   错误 = ex
                               End Try
                               完成.Set()
                           End Sub
        If 另一线程 Then
            队列.Add(Sub() 关闭窗口())
            Dim t As New Thread(Sub()
                                    应答器()
                                    包装()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
        Else
            队列.Add(包装)
        End If
        完成.Wait()
        If 错误 IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(错误).Throw()
    End Sub

    ' Closes message boxes, keeping their text, and hands other dialogs to the queued answers.
    Private Sub 应答器()
        Dim 计时 As New Windows.Forms.Timer With {.Interval = 30}
        AddHandler 计时.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        消息.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Select(Function(x) TryCast(x.GetValue(f), String))))
                                        f.Close()
                                    ElseIf f.Modal Then
                                        应答.Remove(应答.FirstOrDefault(Function(回答) 回答(f)))
                                    End If
                                Next
                            End Sub
        计时.Start()
    End Sub

    ''' <summary>Answers the next common dialog of type T with OK, after setting it up.</summary>
    Public Sub 选择(Of T As CommonDialog)(ByVal 设置 As Action(Of T))
        应答.Add(Function(f)
                       Dim 对话框 = TryCast(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), T)
                       If 对话框 Is Nothing Then Return False
                       设置(对话框)
                       If TypeOf 对话框 Is FileDialog Then
                           ' The file dialog takes its answer from its name box and Open button.
                           Dim 私有 = Function(名称 As String) GetType(FileDialog).GetField(名称, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(对话框)
                           CType(私有("fileNameComboBox"), ComboBox).Text = CType(对话框, Object).FileName
                           CType(私有("openSaveButton"), Button).PerformClick()
                       Else
                           f.DialogResult = DialogResult.OK
                       End If
                       Return True
                   End Function)
    End Sub

    ''' <summary>Answers the next window of type T that the program opens modally.</summary>
    Public Sub 回答(Of T As Form)(ByVal 动作 As Action(Of T))
        应答.Add(Function(f)
                   If Not TypeOf f Is T Then Return False
                   动作(CType(f, T))
                   Return True
               End Function)
    End Sub

    ''' <summary>Types the text into the next input box and presses OK.</summary>
    Public Sub 输入(ByVal 文本 As String)
        应答.Add(Function(f)
                       Dim 框 = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                       If f.GetType() IsNot GetType(Form) OrElse 框 Is Nothing Then Return False
                       框.Text = 文本
                       f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                       Return True
                   End Function)
    End Sub

    Public Sub 关闭窗口()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        桌面便签集合.Clear()
        应答.Clear()
        消息.Clear()
    End Sub

    ''' <summary>Closes every window and starts the main window again; 清空 starts from no files.</summary>
    Public Function 新启动(Optional ByVal 清空 As Boolean = True) As Form1
        关闭窗口()
        If 清空 Then
            For Each 文件 As String In 程序文件
                File.Delete(Path.Combine(Application.StartupPath, 文件.Replace("\", "/")))
            Next
            If Directory.Exists(目录) Then Directory.Delete(目录, True)
            Directory.CreateDirectory(目录)
            收藏夹大图标 = False
        End If
        主窗体.Show()
        等待(200)
        Return 主窗体
    End Function

    Public Sub 等待(ByVal 毫秒 As Integer)
        Dim 结束 = Now.AddMilliseconds(毫秒)
        While Now < 结束
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    Public Function 等到(ByVal 条件 As Func(Of Boolean)) As Boolean
        Dim 结束 = Now.AddSeconds(10)
        While Not 条件() AndAlso Now < 结束
            等待(20)
        End While
        Return 条件()
    End Function

    ''' <summary>Calls a control's protected event raiser, as a user's action would.</summary>
    Public Sub 调用(ByVal 对象 As Object, ByVal 名称 As String, ByVal 参数 As Object)
        对象.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = 名称).Invoke(对象, {参数})
    End Sub

    Public Sub 点击(ByVal 图标 As PictureBox)
        调用(图标, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Drags the paths over the control and drops them; gives the effect the drag got.</summary>
    Public Function 拖放(ByVal 控件 As Control, ParamArray 路径 As String()) As DragDropEffects
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, 路径), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        调用(控件, "OnDragEnter", e)
        调用(控件, "OnDragDrop", e)
        Return e.Effect
    End Function

    ''' <summary>Writes a program that records its name and arguments into 记录.txt.</summary>
    Public Function 记录程序(ByVal 名称 As String) As String
        Dim 路径 = Path.Combine(目录, 名称)
        File.WriteAllText(路径, "#!/bin/sh" & vbLf & "echo ""$(basename ""$0"") $*"" >> """ & 记录文件 & """" & vbLf)
        Process.Start("chmod", "+x """ & 路径 & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", 目录 & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return 路径
    End Function

    Public ReadOnly Property 记录文件 As String
        Get
            Return Path.Combine(Application.StartupPath, "记录.txt")
        End Get
    End Property

    Public Function 记录() As String
        等到(Function() File.Exists(记录文件))
        Return File.ReadAllText(记录文件)
    End Function

    Public Function 日志长度() As Integer
        Return File.ReadAllText(程序文件路径("错误日志.txt")).Length
    End Function

    ' What the error log gained since it had the given length.
    Public Function 新日志(ByVal 长度 As Integer) As String
        Return File.ReadAllText(程序文件路径("错误日志.txt")).Substring(长度)
    End Function

    Public Function 程序文件路径(ByVal 名称 As String) As String
        Return Path.Combine(Application.StartupPath, 名称)
    End Function
End Module
