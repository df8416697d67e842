Imports System.Drawing.Drawing2D

''' <summary>
''' Button whose region is a rectangle with corners rounded by Radius.
''' </summary>
Public Class RoundedButton
    Inherits Button

    Private _radius As Integer = 20

    Public Property Radius As Integer
        Get
            Return _radius
        End Get
        Set(value As Integer)
            _radius = value
            RoundRegion(Me, value)
        End Set
    End Property

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        RoundRegion(Me, _radius)
    End Sub

    ''' <summary>
    ''' Clips the control to a rectangle whose corner arcs are radius pixels wide, at most the shorter side.
    ''' </summary>
    Friend Shared Sub RoundRegion(c As Control, radius As Integer)
        Dim d As Integer = Math.Min(radius, Math.Min(c.Width, c.Height))
        If d <= 0 Then Exit Sub
        Using path As New GraphicsPath()
            path.AddArc(0, 0, d, d, 180, 90)
            path.AddArc(c.Width - d, 0, d, d, 270, 90)
            path.AddArc(c.Width - d, c.Height - d, d, d, 0, 90)
            path.AddArc(0, c.Height - d, d, d, 90, 90)
            path.CloseFigure()
            c.Region = New Region(path)
        End Using
    End Sub
End Class

''' <summary>
''' PictureBox whose region is a rectangle with corners rounded by Radius.
''' </summary>
Public Class RoundedPictureBox
    Inherits PictureBox

    Private _radius As Integer = 20

    Public Property Radius As Integer
        Get
            Return _radius
        End Get
        Set(value As Integer)
            _radius = value
            RoundedButton.RoundRegion(Me, value)
        End Set
    End Property

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        RoundedButton.RoundRegion(Me, _radius)
    End Sub
End Class
