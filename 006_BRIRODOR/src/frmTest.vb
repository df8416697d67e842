Public Class frmTest
    Private maxC As Integer = 5
    Private c As Integer = 0
    Private ok As Integer = 0
    Private err As Integer = 0

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim threadList As New List(Of System.Threading.Thread)
        Dim count As Integer = threadList.Count

        For i As Integer = 1 To count
            threadList(i - 1).Start(i)
        Next
    End Sub

    Delegate Sub SetStatusBarTextDelegate(ByVal StatusText As String)
    ''' <summary>
    ''' Writes status text to the form's title bar from any thread: called off the UI thread, it
    ''' re-invokes itself through Invoke so the assignment runs on the thread that owns the form.
    ''' </summary>
    Private Sub SetStatusBarText(ByVal StatusText As String)
        If (Me.InvokeRequired) Then
            Me.Invoke(New SetStatusBarTextDelegate(AddressOf SetStatusBarText), New Object() {StatusText})
        Else
            Me.Text = StatusText
        End If
    End Sub
    Delegate Sub SetLogTextDelegate(ByVal StatusText As String)
    ''' <summary>
    ''' Appends a line to TextBox1 from any thread, marshalling through the form's Invoke when
    ''' needed.
    ''' </summary>
    Private Sub SetLogText(ByVal StatusText As String)
        If (TextBox1.InvokeRequired) Then
            Me.Invoke(New SetLogTextDelegate(AddressOf SetLogText), New Object() {StatusText})
        Else
            ' A CR+LF pair goes before each entry, so an empty box begins with a blank line.
            TextBox1.Text = TextBox1.Text & Chr(13) & Chr(10) & StatusText
        End If
    End Sub

    Private Sub frmTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
