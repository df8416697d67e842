' Shows a progress or wait window that other threads can drive: each public method re-invokes
' itself on the UI thread with a matching delegate, updates its controls, then calls
' Application.DoEvents so the change paints while the caller keeps working. ReInit enters progress
' mode and resets the counter that PerfStep advances; Wait enters a caption-only mode that hides
' the bar and percentage labels. Paint draws a shaded frame, and VisibleChanged keeps any owner
' disabled while the window shows.
Imports System.Drawing.Drawing2D
Public Class frmProgress

    Public Delegate Sub SetPrg_Type(ByVal value As Double)
    Public Delegate Sub SetText_Type(ByVal caption As String)
    Public Delegate Sub reInit_Type(ByVal Caption As String, ByVal MaxVal As Integer)
    Private Delegate Sub wait_Handler(ByVal WaitText As String, ByVal WithLogo As Boolean)
    ''' <summary>
    ''' The frame geometry is fixed to this size rather than read from ClientSize, so every point
    ''' below is computed once at construction.
    ''' </summary>
    Private ReadOnly MyClientSize As New Size(443, 158)
    Private Value As Integer = 0
    Friend MaxValue As Integer
    Private ReadOnly OPoint1 As New Point(0, 0)
    Private ReadOnly OPoint2 As New Point(MyClientSize.Width, 0)
    Private ReadOnly OPoint3 As New Point(MyClientSize.Width, MyClientSize.Height)
    Private ReadOnly OPoint4 As New Point(0, MyClientSize.Height)
    ''' <summary>
    ''' Inner corners sit 15 pixels in; each polygon joins one outer edge to its inner edge, e.g.
    ''' MyPoly1 is the top band (0,0),(15,15),(428,15),(443,0).
    ''' </summary>
    Private ReadOnly IPoint1 As New Point(15, 15)
    Private ReadOnly IPoint2 As New Point(MyClientSize.Width - 15, 15)
    Private ReadOnly IPoint3 As New Point(MyClientSize.Width - 15, MyClientSize.Height - 15)
    Private ReadOnly IPoint4 As New Point(15, MyClientSize.Height - 15)
    Private ReadOnly MyPoly1() As Point = {OPoint1, IPoint1, IPoint2, OPoint2}
    Private ReadOnly MyPoly2() As Point = {OPoint2, IPoint2, IPoint3, OPoint3}
    Private ReadOnly MyPoly3() As Point = {OPoint3, IPoint3, IPoint4, OPoint4}
    Private ReadOnly MyPoly4() As Point = {OPoint4, IPoint4, IPoint1, OPoint1}
    ''' <summary>
    ''' Each gradient runs across its 15-pixel band, brighter for the top and left bands and darker
    ''' for the right and bottom ones.
    ''' </summary>
    Private ReadOnly GradBrush1 As New LinearGradientBrush(New Point(0, 0), New Point(0, 15), Color.FromArgb(19, 0, 255), Color.FromArgb(19, 0, 150))
    Private ReadOnly GradBrush2 As New LinearGradientBrush(New Point(MyClientSize.Width, 0), New Point(MyClientSize.Width - 15, 0), Color.FromArgb(19, 0, 60), Color.FromArgb(19, 0, 107))
    Private ReadOnly GradBrush3 As New LinearGradientBrush(New Point(0, MyClientSize.Height), New Point(0, MyClientSize.Height - 15), Color.FromArgb(19, 0, 60), Color.FromArgb(19, 0, 107))
    Private ReadOnly GradBrush4 As New LinearGradientBrush(New Point(0, 0), New Point(15, 0), Color.FromArgb(19, 0, 255), Color.FromArgb(19, 0, 150))
    Private ReadOnly SolBrush As New SolidBrush(Color.FromArgb(19, 0, 107))
    Private ReadOnly MyPen As New Pen(Color.FromArgb(19, 0, 200), 1.5)
    Private ReadOnly YPen As New Pen(Color.FromArgb(255, 204, 0))

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        pnlProgress.Width = 0
        Show()
        Application.DoEvents()
    End Sub
    Public Sub SetPrg(ByVal Value As Double)
        If Me.InvokeRequired Then
            Me.Invoke(New SetPrg_Type(AddressOf SetPrg), New Object() {Value})
        Else
            ' Value is a fraction from 0 to 1 and 353 is the full bar width, so 0.75 gives width
            ' CInt(264.75) = 265 and "75 %" on both labels.
            pnlProgress.Width = CInt(353 * Value)
            lblStatus1.Text = CInt(Value * 100) & " %"
            lblStatus2.Text = CInt(Value * 100) & " %"
            Application.DoEvents()
        End If
    End Sub
    Public Sub SetText(ByVal Caption As String)
        If Me.InvokeRequired Then
            Me.Invoke(New SetText_Type(AddressOf SetText), New Object() {Caption})
        Else
            lblProgress.Text = Caption
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' The counter stops at MaxValue, and a MaxValue of 0 skips the step and avoids dividing by
    ''' zero; with MaxValue 4, the third call passes 0.75 to SetPrg, which marshals itself.
    ''' </summary>
    Public Sub PerfStep()
        If Value < MaxValue Then
            Value += 1
            SetPrg(Value / MaxValue)
        End If
    End Sub
    ''' <summary>
    ''' Resets the counter before SetPrg(0) empties the bar, then undoes Wait's hiding of the bar
    ''' and labels and hides the logo.
    ''' </summary>
    Public Sub ReInit(Optional Caption As String = "", Optional MaxVal As Integer = 0)
        If Me.InvokeRequired Then
            Me.Invoke(New reInit_Type(AddressOf ReInit), New Object() {Caption, MaxVal})
        Else
            Value = 0
            lblProgress.Text = Caption
            MaxValue = MaxVal
            SetPrg(Value)
            pnlProgress.Show()
            lblStatus1.Show()
            lblStatus2.Show()
            pctLogo.Hide()
            Show()
            Refresh()
            Application.DoEvents()
        End If
    End Sub
    Public Sub Wait(Optional WaitText As String = "", Optional WithLogo As Boolean = False)
        If Me.InvokeRequired Then
            Me.Invoke(New wait_Handler(AddressOf Wait), New Object() {WaitText, WithLogo})
        Else
            ' An empty caption falls back to the GetMsg text for "Wait".
            If WaitText = "" Then WaitText = GetMsg("Wait")
            lblProgress.Text = WaitText
            pnlProgress.Hide()
            lblStatus1.Hide()
            lblStatus2.Hide()
            pctLogo.Visible = WithLogo
            Show()
            Application.DoEvents()
        End If
    End Sub

    Private Sub frmProgress_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        With e.Graphics
            .FillPolygon(GradBrush1, MyPoly1)
            .FillPolygon(GradBrush2, MyPoly2)
            .FillPolygon(GradBrush3, MyPoly3)
            .FillPolygon(GradBrush4, MyPoly4)
            .FillRectangle(SolBrush, 14, 14, ClientSize.Width - 29, ClientSize.Height - 29)
            .DrawRectangle(MyPen, 14, 14, ClientSize.Width - 29, ClientSize.Height - 29)
            ' The yellow outline around the bar area is drawn only in progress mode.
            If Not pnlProgress.Visible Then Return
            .DrawRectangle(YPen, 38, 58, 367, 45)
        End With
    End Sub

    Private Sub frmProgress_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Clearing Owner on hide means a later show or hide leaves that form alone.
        If IsNothing(Owner) Then Return
        Owner.Enabled = Not Visible
        If Visible Then Return
        Owner.Activate()
        Owner = Nothing
    End Sub
End Class
