''' <summary>
''' Paints a frame on the form: a 3-pixel rectangle in the foreground color, inset 5 pixels from the
''' client edges. Around it, a raised bevel is drawn 2 pixels in, with white lines along the top and
''' left and black lines along the bottom and right. The Load handler does nothing.
''' </summary>
Public Class frmSpecAnswer

    Private Sub frmSpecAnswer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using framePen As New Pen(Me.ForeColor, 3)
            e.Graphics.DrawRectangle(framePen, 5, 5, Me.ClientSize.Width - 10, Me.ClientSize.Height - 10)
        End Using
        Using whitePen As New Pen(Color.White, 3), blackPen As New Pen(Color.Black, 3)
            e.Graphics.DrawLine(whitePen, 2, 2, Me.ClientSize.Width - 2, 2)
            e.Graphics.DrawLine(whitePen, 2, 2, 2, Me.ClientSize.Height - 2)
            e.Graphics.DrawLine(blackPen, 2, Me.ClientSize.Height - 2, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
            e.Graphics.DrawLine(blackPen, Me.ClientSize.Width - 2, 2, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
        End Using
    End Sub

    Private Sub frmSpecAnswer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
