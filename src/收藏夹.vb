' Adds or edits one 浏览访问 entry in the XML file at C.收藏夹路径, and the button's text chooses the mode.
' "确定添加" appends a new entry with four children, while "确定修改" rewrites the first three children of
' the entries matched through the button's Tag. Both modes check the three text boxes first, then
' save the file, call C.刷新收藏夹 and close the form. Pressing Enter in any text box runs the same
' handler.
Imports System.Xml
Imports C = lorbenor.公共模块
Public Class 收藏夹
    ''' <summary>
    ''' Closes the form without touching the file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1确定添加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1确定添加.Click
        ' The two mode checks are separate Ifs; after the first branch closes the form, the text
        ' is still "确定添加", so the second branch is skipped.
        If Button1确定添加.Text = "确定添加" Then
            If TextBox1名称.Text.Trim() = "" Then
                C.显示提示("请输入名称", TextBox1名称)
                TextBox1名称.Focus()
                Return
            End If
            If TextBox1网址.Text.Trim() = "" Then
                C.显示提示("请输入网址", TextBox1网址)
                TextBox1网址.Focus()
                Return
            End If

            If TextBox1排序.Text.Trim() = "" Then
                C.显示提示("请输入排序依据", TextBox1排序)
                TextBox1排序.Focus()
                Return
            End If

            Dim m_browser_list As New XmlDocument
            m_browser_list.Load(C.收藏夹路径)
            ' If the root element is missing, this returns Nothing and the AppendChild below
            ' throws.
            Dim m_browser As XmlNode = m_browser_list.SelectSingleNode("/剑儿音速启动便签收藏夹启动")

            Dim m_Element As XmlElement = m_browser_list.CreateElement("浏览访问")

            ' Children are created in the order 名称, 网址, 排序, and the edit branch depends on this
            ' order because it finds them by index 0, 1 and 2.
            Dim m_Element_1 As XmlElement = m_browser_list.CreateElement("名称")
            m_Element_1.InnerText = C.加密数据(TextBox1名称.Text.Trim(), C.DES密钥("20099998"))
            m_Element.AppendChild(m_Element_1)

            Dim m_Element_2 As XmlElement = m_browser_list.CreateElement("网址")
            m_Element_2.InnerText = C.加密数据(TextBox1网址.Text.Trim(), C.DES密钥("20099998"))
            m_Element.AppendChild(m_Element_2)

            Dim m_Element_3 As XmlElement = m_browser_list.CreateElement("排序")
            ' Unlike the name and the URL, this value is stored as typed, with no transformation
            ' and no check that it is numeric.
            m_Element_3.InnerText = TextBox1排序.Text.Trim()
            m_Element.AppendChild(m_Element_3)

            Dim m_Element_5 As XmlElement = m_browser_list.CreateElement("添加时间")
            ' Now is converted to text implicitly, so the stored format follows the current
            ' culture.
            m_Element_5.InnerText = Now

            m_Element.AppendChild(m_Element_5)
            Dim m_Element_6 As XmlElement = m_browser_list.CreateElement("更新时间")
            ' Zero-padded parts, so different times never give the same digits.
            m_Element_6.InnerText = Now.ToString("yyyyMMddHHmmssfff")


            m_Element.AppendChild(m_Element_6)

            m_browser.AppendChild(m_Element)
            m_browser_list.Save(C.收藏夹路径)

            C.刷新收藏夹()
            Me.Close()
        End If

        If Button1确定添加.Text = "确定修改" Then
            If TextBox1名称.Text.Trim() = "" Then
                C.显示提示("请输入名称", TextBox1名称)
                TextBox1名称.Focus()
                Return
            End If
            If TextBox1网址.Text.Trim() = "" Then
                C.显示提示("请输入网址", TextBox1网址)
                TextBox1网址.Focus()
                Return
            End If

            If TextBox1排序.Text.Trim() = "" Then
                C.显示提示("请输入排序依据", TextBox1排序)
                TextBox1排序.Focus()
                Return
            End If

            Dim m_browser_list As New XmlDocument
            m_browser_list.Load(C.收藏夹路径)
            ' The Tag text is appended straight to the path, so it decides which entries match; an
            ' empty or Nothing Tag matches every 浏览访问 entry, and all of them are overwritten.
            Dim m_necess As XmlNodeList = m_browser_list.SelectNodes("/剑儿音速启动便签收藏夹启动/浏览访问" & Button1确定添加.Tag)
            For Each m_node As XmlNode In m_necess
                m_node.ChildNodes(0).InnerText = C.加密数据(TextBox1名称.Text.Trim(), C.DES密钥("20099998"))
                m_node.ChildNodes(1).InnerText = C.加密数据(TextBox1网址.Text.Trim(), C.DES密钥("20099998"))
                m_node.ChildNodes(2).InnerText = TextBox1排序.Text.Trim()
            Next
            m_browser_list.Save(C.收藏夹路径)
            C.刷新收藏夹()
            Me.Close()
        End If
    End Sub

    Private Sub TextBox1网址_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1网址.KeyPress
        ' Sender and e are passed as Nothing, which works because the handler never reads them.
        If e.KeyChar = ControlChars.Cr Then Me.Button1确定添加_Click(Nothing, Nothing)

    End Sub

    Private Sub TextBox1名称_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1名称.KeyPress
        If e.KeyChar = ControlChars.Cr Then Me.Button1确定添加_Click(Nothing, Nothing)

    End Sub


    Private Sub TextBox1排序_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1排序.KeyPress
        If e.KeyChar = ControlChars.Cr Then Me.Button1确定添加_Click(Nothing, Nothing)

    End Sub

End Class
