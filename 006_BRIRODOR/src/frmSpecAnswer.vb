Public Class frmSpecAnswer

    ''' <summary>
    ''' The form has no border, so it draws its own frame.
    ''' </summary>
    Private Sub frmSpecAnswer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' This is an inner frame in ForeColor, inset 5 pixels.
        e.Graphics.DrawRectangle(New Pen(Me.ForeColor, 3), 5, 5, Me.ClientSize.Width - 10, Me.ClientSize.Height - 10)
        ' White top and left lines with black bottom and right lines give a raised edge.
        e.Graphics.DrawLine(New Pen(Color.White, 3), 2, 2, Me.ClientSize.Width - 2, 2)
        e.Graphics.DrawLine(New Pen(Color.White, 3), 2, 2, 2, Me.ClientSize.Height - 2)
        e.Graphics.DrawLine(New Pen(Color.Black, 3), 2, Me.ClientSize.Height - 2, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
        e.Graphics.DrawLine(New Pen(Color.Black, 3), Me.ClientSize.Width - 2, 2, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
    End Sub

    Private Sub frmSpecAnswer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
