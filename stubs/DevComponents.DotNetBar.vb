' STAND-IN for DevComponents.DotNetBar, a commercial Windows Forms control library that no package
' registry serves. It holds only what frmPrincipal uses: LabelX (a Label whose
' BackgroundStyle.CornerType is set) and Controls.Line (a control that draws a horizontal line).

Namespace Global.DevComponents.DotNetBar

    Public Enum eCornerType
        Square
    End Enum

    Public Class ElementStyle
        Public Property CornerType As eCornerType
    End Class

    Public Class LabelX
        Inherits System.Windows.Forms.Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

End Namespace

Namespace Global.DevComponents.DotNetBar.Controls

    Public Class Line
        Inherits System.Windows.Forms.Control

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Using lapiz As New System.Drawing.Pen(ForeColor)
                e.Graphics.DrawLine(lapiz, 0, Height \ 2, Width, Height \ 2)
            End Using
        End Sub
    End Class

End Namespace
