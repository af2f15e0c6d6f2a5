Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

''' <summary>
''' 各窗体共用的设置、文件路径、加密和提示
''' </summary>
Public Module 公共模块

    ''' <summary>
    ''' All settings are kept as strings and filled by ReadConfigAll. 窗体X takes the file key "启动方式"
    ''' and 窗体Y takes "动画速度", so these names do not match their keys.
    ''' </summary>
    Public 窗体X As String = ""
    Public 窗体Y As String = ""
    Public 动画方式 As String = ""
    Public 窗体宽度 As String = ""
    Public 窗体高度 As String = ""
    Public 默认视图 As String = ""
    Public 设置密码 As String = ""
    Public 更新地址 As String = ""

    ''' <summary>
    ''' The desktop note windows that are open. Editing a note in 便签 finds its window here by 便签id,
    ''' closes it, removes it and adds the rebuilt one.
    ''' </summary>
    Public 桌面便签集合 As New List(Of 显示便签)
    ''' <summary>
    ''' During an edit, 便签位置X and 便签位置Y are set from the note's saved x/y elements and handed to the
    ''' new window. Val gives 0 for "无".
    ''' </summary>
    Public 便签位置X As Integer
    Public 便签位置Y As Integer
    Public 收藏夹大图标 As Boolean
    ''' <summary>
    ''' This is the root element name of the favourites XML, and 刷新收藏夹 also puts it into an XPath,
    ''' so it must stay a valid XML name.
    ''' </summary>
    Public Const 收藏夹根 As String = "剑儿音速启动便签收藏夹启动"

    ''' <summary>正在运行的主窗体</summary>
    Public ReadOnly Property 主窗体 As Form1
        Get
            Return My.Forms.Form1
        End Get
    End Property

#Region "文件路径"

    Public ReadOnly Property 设置目录 As String
        Get
            ' This is a file path, not a folder. File.WriteAllLines does not create the 设置 folder,
            ' so 创建设置目录 must have run before settings are saved.
            Return Application.StartupPath & "\设置\设置.ini"
        End Get
    End Property

    Public Sub 创建设置目录()
        Directory.CreateDirectory(Application.StartupPath & "\设置")
    End Sub

    Public ReadOnly Property 我的软件设置目录 As String
        Get
            Return Application.StartupPath & "\软件列表.mbj"
        End Get
    End Property

    Public ReadOnly Property 保存文件名 As String
        Get
            ' Each read of this property makes sure the file exists, so xml.Load never fails for a
            ' missing file. An existing file that is not valid XML still throws.
            Return 文件(Application.StartupPath & "\便签.xml", "set1便签箱")
        End Get
    End Property

    Public ReadOnly Property 收藏夹路径 As String
        Get
            Return 文件(Application.StartupPath & "\收藏夹.xml", 收藏夹根)
        End Get
    End Property

    ' 不存在时建立只有根元素的XML文件
    Private Function 文件(ByVal 路径 As String, ByVal 根 As String) As String
        ' The file is written only when it is missing, for example "<set1便签箱 />". An existing file
        ' is never checked.
        If Not File.Exists(路径) Then File.WriteAllText(路径, "<" & 根 & " />")
        Return 路径
    End Function

    Public Sub 写入错误日志(ByVal 内容 As String)
        ' Now is turned into text in the current culture's date format.
        File.AppendAllText(Application.StartupPath & "\错误日志.txt", Now & " " & 内容 & vbCrLf)
    End Sub

#End Region

#Region "设置"

    Public Sub ReadConfigAll()
        窗体X = "" : 窗体Y = "" : 动画方式 = "" : 窗体宽度 = "" : 窗体高度 = "" : 默认视图 = "" : 设置密码 = "" : 更新地址 = ""
        ' Everything is cleared first, so a key missing from the file ends up empty instead of
        ' keeping an earlier value.
        If Not File.Exists(设置目录) Then Return
        For Each 行 As String In File.ReadAllLines(设置目录)
            ' The line is split at the first "=", so "设置密码=a=b" gives the value "a=b". A header
            ' line without "=" is skipped, unknown keys are ignored, and a later duplicate key
            ' overwrites an earlier one.
            Dim i As Integer = 行.IndexOf("=")
            If i < 0 Then Continue For
            Dim 值 As String = 行.Substring(i + 1)
            Select Case 行.Substring(0, i)
                Case "启动方式" : 窗体X = 值
                Case "动画速度" : 窗体Y = 值
                Case "动画方式" : 动画方式 = 值
                Case "窗体宽度" : 窗体宽度 = 值
                Case "窗体高度" : 窗体高度 = 值
                Case "默认视图" : 默认视图 = 值
                Case "设置密码" : 设置密码 = 值
                Case "更新地址" : 更新地址 = 值
            End Select
        Next
    End Sub

    Public ReadOnly Property 密码是否存在 As Boolean
        Get
            Return 设置密码 <> ""
        End Get
    End Property

    ''' <summary>向用户询问密码</summary>
    Public ReadOnly Property 输入密码 As String
        Get
            ' InputBox returns an empty string when the user cancels.
            Return InputBox("请输入密码", "密码")
        End Get
    End Property

#End Region

#Region "加密"

    Public Function DES密钥(ByVal 文本 As String) As Byte()
        ' MD5 gives 16 bytes, and the first 8 are kept to fill the 8-byte DES key.
        Return MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(文本)).Take(8).ToArray()
    End Function

    Public Function 加密数据(ByVal 明文 As String, ByVal 密钥 As Byte()) As String
        ' The same 8 bytes are the key and the IV. The result is Base64, so it can be stored as
        ' XML text.
        Using des As New DESCryptoServiceProvider With {.Key = 密钥, .IV = 密钥}
            Dim b As Byte() = Encoding.UTF8.GetBytes(明文)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(b, 0, b.Length))
        End Using
    End Function

    Public Function 解密数据(ByVal 密文 As String, ByVal 密钥 As Byte()) As String
        ' Empty text returns "" without decrypting. Text that is not Base64 throws
        ' FormatException.
        If 密文 = "" Then Return ""
        Using des As New DESCryptoServiceProvider With {.Key = 密钥, .IV = 密钥}
            Dim b As Byte() = Convert.FromBase64String(密文)
            Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(b, 0, b.Length))
        End Using
    End Function

#End Region

#Region "颜色和提示"

    Public Function 颜色转代码(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer) As String
        ' X2 writes two uppercase hex digits per channel, so (255,255,128) gives "#FFFF80".
        Return "#" & r.ToString("X2") & g.ToString("X2") & b.ToString("X2")
    End Function

    ''' <summary>空代码为默认颜色</summary>
    Public Function 代码转颜色(ByVal 代码 As String) As Color
        ' Empty or whitespace code gives Color.Empty, so grid rows and note windows keep their
        ' default colour. A Nothing code throws on Trim.
        If 代码.Trim() = "" Then Return Color.Empty
        Return ColorTranslator.FromHtml(代码)
    End Function

    Public Sub message(ByVal 内容 As String)
        MsgBox(内容)
    End Sub

    Public Sub 显示提示(ByVal 文本 As String, ByVal 控件 As Control)
        ' Each call makes a new balloon ToolTip, which is shown for 1000 ms.
        Dim vToolTip As New ToolTip
        vToolTip.IsBalloon = True
        vToolTip.Show(文本, 控件, 1000)
    End Sub

#End Region

#Region "收藏夹"

    ''' <summary>把收藏夹写成网页，排序大的在前，再显示在我的网址</summary>
    Public Sub 刷新收藏夹()
        Dim xml As New XmlDocument
        xml.Load(收藏夹路径)
        Dim 网页 As New StringBuilder("<html><head><meta charset=""utf-8""><style>a{font-size:" & If(收藏夹大图标, "20", "12") & "px}</style></head><body>")
        ' Entries are ordered by Val of 排序, highest first, and non-numeric text counts as 0: "3",
        ' "10", "x" becomes 10, 3, x. An entry without 排序 throws NullReferenceException.
        Dim 条目 = xml.SelectNodes("/" & 收藏夹根 & "/浏览访问").Cast(Of XmlNode)().OrderByDescending(Function(n) Val(n("排序").InnerText))
        ' The URL and name are decrypted with their own key and then escaped so their text cannot
        ' break the HTML. The edit link carries 更新时间 after "edit:".
        For Each n As XmlNode In 条目
            网页.AppendFormat("<p><a href=""{0}"">{1}</a> <a href=""edit:{2}"">编辑</a></p>",
                            Security.SecurityElement.Escape(解密数据(n("网址").InnerText, DES密钥("20099998"))),
                            Security.SecurityElement.Escape(解密数据(n("名称").InnerText, DES密钥("20099998"))),
                            n("更新时间").InnerText)
        Next
        Dim 页面 As String = Path.Combine(Application.StartupPath, "收藏夹.html")
        ' The page is written to the program folder, then the browser navigates to it.
        File.WriteAllText(页面, 网页.Append("</body></html>").ToString())
        主窗体.WebBrowser1我的网址.Navigate(页面)
    End Sub

#End Region

End Module
