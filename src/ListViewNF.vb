''' <summary>
''' 不闪烁的ListView：双缓冲绘制
''' </summary>
Public Class ListViewNF
    Inherits ListView

    Public Sub New()
        ' AllPaintingInWmPaint with double buffering stops the background erase that causes
        ' flicker.
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        UpdateStyles()
    End Sub
End Class
