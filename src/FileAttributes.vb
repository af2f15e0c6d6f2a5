''' <summary>
''' 文件属性
''' </summary>
Public Class FileAttributes
    ''' <summary>文件关联的图标</summary>
    Public Shared Function getIcon(ByVal 路径 As String) As Icon
        ' Icon.ExtractAssociatedIcon throws FileNotFoundException when no file exists at the path.
        Return Icon.ExtractAssociatedIcon(路径)
    End Function
End Class
