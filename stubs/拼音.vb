' Stand-in for a Chinese-to-pinyin converter: no served package turns Chinese into pinyin, so this
' plain replacement gives each character's first letter from the GB2312 code ranges of the
' first-level characters, which GB2312 orders by pinyin. Other characters are kept as they are.
Imports System.Text

Public Module 拼音
    Private ReadOnly 区间起点 As Integer() = {45217, 45253, 45761, 46318, 46826, 47010, 47297, 47614, 48119, 49062, 49324, 49896, 50371, 50614, 50622, 50906, 51387, 51446, 52218, 52698, 52980, 53689, 54481, 55290}
    Private Const 字母 As String = "ABCDEFGHJKLMNOPQRSTWXYZ"

    Public Function 汉字转拼音(ByVal 文本 As String) As String
        Dim gb As Encoding = Encoding.GetEncoding("gb2312")
        Dim 结果 As New StringBuilder
        For Each 字 As Char In 文本
            Dim b As Byte() = gb.GetBytes(字)
            Dim 码 As Integer = If(b.Length = 2, b(0) * 256 + b(1), 0)
            Dim 找到 As Char = 字
            For i As Integer = 0 To 字母.Length - 1
                If 码 >= 区间起点(i) And 码 < 区间起点(i + 1) Then 找到 = 字母(i)
            Next
            结果.Append(找到)
        Next
        Return 结果.ToString()
    End Function
End Module
