''' <summary>
''' 枠線と見出しの色・フォントを指定できるグループボックス。
''' </summary>
Public Class ColoredGroupBox2
    Inherits System.Windows.Forms.GroupBox

    ''' <summary>
    ''' BorderColor and the three Title properties are read only in OnPaint, so a change shows at
    ''' the next repaint.
    ''' </summary>
    Public Property BorderColor As Color = SystemColors.AppWorkspace
    Public Property TitleFont As Font = SystemFonts.DefaultFont
    Public Property TitleForeColor As Color = SystemColors.ControlText
    Public Property TitleText As String = ""

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim szTitle As Size = TextRenderer.MeasureText(e.Graphics, TitleText, TitleFont)
        ' The frame's top edge sits at half the measured title height, so the title straddles the
        ' line; for example, a 16-pixel-high title puts the line at y = 8.
        Dim intTop As Integer = szTitle.Height \ 2
        Using objPen As New Pen(BorderColor)
            ' Width - 1 and Height - intTop - 1 keep the right and bottom edges inside the
            ' control, because DrawRectangle draws one pixel past the given size.
            e.Graphics.DrawRectangle(objPen, 0, intTop, Width - 1, Height - intTop - 1)
        End Using
        If TitleText.Length <> 0 Then
            ' The title box starts 6 pixels in from the left, and filling it with BackColor first
            ' erases the border line behind the text.
            Dim rctTitle As New Rectangle(6, 0, szTitle.Width, szTitle.Height)
            Using objBrush As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(objBrush, rctTitle)
            End Using
            TextRenderer.DrawText(e.Graphics, TitleText, TitleFont, rctTitle, TitleForeColor)
        End If
    End Sub

End Class
