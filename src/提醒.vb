''' <summary>
''' An alert window that sits in the bottom-right corner, placed using Form1's 最大高度 and 最大宽度, and
''' shakes to draw attention. Timer2 runs the shake bursts every 3 seconds, and Timer1 counts down
''' to close while CheckBox1自动关闭 is checked.
''' </summary>
Public Class 提醒
    Dim 显示倒计时 As Integer = 10
    ''' <summary>
    ''' Counts finished shake bursts; Timer2 is disabled during the third tick, which still shakes,
    ''' so three bursts happen in all.
    ''' </summary>
    Dim 时计 As Integer = 0
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 提醒_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = Form1.最大高度 - Me.Height
            Me.Left = Form1.最大宽度 - Me.Width
            Label1.Text = ""
            Timer2.Enabled = True
            Timer2.Interval = 3000
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If CheckBox1自动关闭.Checked = True Then
                显示倒计时 = 显示倒计时 - 1
                If 显示倒计时 = 0 Then
                    Me.Close()
                Else
                    Label1.Text = 显示倒计时 & "秒自动关闭"
                End If
            Else
                ' Unchecking stops the countdown for good, because nothing here turns Timer1 back
                ' on.
                Timer1.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            If 时计 >= 2 Then
                Timer2.Enabled = False
            End If
            Me.TopMost = True
            Dim 来回切换 As Boolean = True
            ' There are 100 alternating 5-pixel moves, an even count, so each burst ends where it
            ' started.
            For i As Integer = 0 To 99
                If 来回切换 = True Then
                    Me.Top = Me.Top + 5
                    Me.Left = Me.Left + 5
                    来回切换 = False
                Else
                    Me.Top = Me.Top - 5
                    Me.Left = Me.Left - 5
                    来回切换 = True
                End If
            Next
            Me.TopMost = False
            时计 = 时计 + 1
        Catch ex As Exception

        End Try

    End Sub
End Class
