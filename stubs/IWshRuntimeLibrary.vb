' Stand-in for the Windows Script Host COM library (IWshRuntimeLibrary), which has no COM here.
' CreateShortcut on an existing .lnk file reads the shortcut's target from that file: the local
' base path kept in the LinkInfo part of the shell link format.
Imports System.IO
Imports System.Text

Namespace Global.IWshRuntimeLibrary
    Public Interface WshShell
        Function CreateShortcut(ByVal PathLink As String) As Object
    End Interface

    Public Interface IWshShortcut
        ReadOnly Property TargetPath As String
    End Interface

    Public Class WshShellClass
        Implements WshShell

        Public Function CreateShortcut(ByVal PathLink As String) As Object Implements WshShell.CreateShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly 目标 As String = ""

        Public Sub New(ByVal 路径 As String)
            If Not File.Exists(路径) Then Return
            Dim b As Byte() = File.ReadAllBytes(路径)
            Dim 标志 As Integer = BitConverter.ToInt32(b, &H14)
            Dim p As Integer = &H4C
            ' HasLinkTargetIDList: the ID list comes first, after its 2-byte size.
            If (标志 And 1) <> 0 Then p += 2 + BitConverter.ToUInt16(b, p)
            ' HasLinkInfo: the local base path and the common path suffix, each ending in a zero byte.
            If (标志 And 2) = 0 Then Return
            If (BitConverter.ToInt32(b, p + 8) And 1) = 0 Then Return
            目标 = 读字符串(b, p + BitConverter.ToInt32(b, p + 16)) & 读字符串(b, p + BitConverter.ToInt32(b, p + 24))
        End Sub

        Private Shared Function 读字符串(ByVal b As Byte(), ByVal 起点 As Integer) As String
            Dim 终点 As Integer = Array.IndexOf(b, CByte(0), 起点)
            Return Encoding.Default.GetString(b, 起点, 终点 - 起点)
        End Function

        Public ReadOnly Property TargetPath As String Implements IWshShortcut.TargetPath
            Get
                Return 目标
            End Get
        End Property
    End Class
End Namespace
