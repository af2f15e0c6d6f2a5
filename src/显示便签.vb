Imports System.Xml

''' <summary>
''' 嵌入桌面的便签窗口：无边框，可拖动，拖动后保存位置
''' </summary>
Public Class 显示便签
    Inherits Form

    Public 内容 As String = ""
    Public 便签id As String = ""
    Public 背景 As Color
    ''' <summary>
    ''' 背景1 and 字体1 keep the colour codes beside the Color values in 背景 and 字体.
    ''' </summary>
    Public 背景1 As String = ""
    Public 字体 As Color
    Public 字体1 As String = ""
    Public 窗口width As Integer
    Public 窗口height As Integer
    ''' <summary>
    ''' This holds the pin combo's SelectedIndex. Index 0 hides the pin picture.
    ''' </summary>
    Public 针头 As Integer
    Public 位置X As Integer
    Public 位置Y As Integer
    Public WithEvents Label1时间 As New Label
    Friend WithEvents Label1内容 As New Label
    Friend WithEvents PictureBox1针头 As New PictureBox
    Private 拖动起点 As Point
    Private 拖动中 As Boolean

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        Size = New Size(128, 147)
        PictureBox1针头.Size = New Size(16, 16)
        PictureBox1针头.Dock = DockStyle.Top
        Label1时间.Dock = DockStyle.Bottom
        Label1内容.Dock = DockStyle.Fill
        ' The Fill label is added first, so it is docked last and takes the space left by the top
        ' picture and the bottom time label.
        Controls.Add(Label1内容)
        Controls.Add(Label1时间)
        Controls.Add(PictureBox1针头)
    End Sub

    Private Sub 显示便签_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        BackColor = 背景
        ForeColor = 字体
        Label1内容.Text = 内容
        PictureBox1针头.Visible = 针头 > 0
        If 窗口width > 0 Then Width = 窗口width
        If 窗口height > 0 Then Height = 窗口height
        ' When both coordinates are 0, the window keeps its default placement. This includes the 0
        ' that Val gives for "无" on a note never placed.
        If 位置X <> 0 Or 位置Y <> 0 Then Location = New Point(位置X, 位置Y)
    End Sub

    ''' <summary>
    ''' The grab offset is the pointer's screen point minus the form's location. The sender's own
    ''' coordinates are converted to screen coordinates first, so presses on either label work the
    ''' same way.
    ''' </summary>
    Private Sub 按下(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown, Label1内容.MouseDown, Label1时间.MouseDown
        拖动中 = e.Button = MouseButtons.Left
        拖动起点 = CType(sender, Control).PointToScreen(e.Location) - New Size(Location)
    End Sub

    Private Sub 移动(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove, Label1内容.MouseMove, Label1时间.MouseMove
        ' The form is moved so the grabbed point stays under the pointer. Pressing at (10,10) and
        ' moving to (60,50) shifts the form by (50,40).
        If 拖动中 Then Location = CType(sender, Control).PointToScreen(e.Location) - New Size(拖动起点)
    End Sub

    Private Sub 松开(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp, Label1内容.MouseUp, Label1时间.MouseUp
        ' A release with no left-button drag, such as a right click, saves nothing.
        If Not 拖动中 Then Return
        拖动中 = False
        Try
            位置X = Left
            位置Y = Top
            Dim xml As New XmlDocument
            xml.Load(保存文件名)
            ' The note is matched by 便签号. Children 14 and 15 are x and y by position, in the order
            ' that 便签 appends them. Failures are logged only.
            For Each set1便签 As XmlNode In xml.SelectNodes("set1便签箱/set1便签[便签号='" + 便签id + "']")
                set1便签.ChildNodes(14).InnerText = 位置X
                set1便签.ChildNodes(15).InnerText = 位置Y
            Next
            xml.Save(保存文件名)
        Catch ex As Exception
            写入错误日志(ex.Message.ToString & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub
End Class
