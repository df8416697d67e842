''' <summary>
''' Borderless intro form with no control box or taskbar entry.
''' </summary>
Public Class frmIntro

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmIntro_Load
    End Sub

    ''' <summary>
    ''' Shows one of the intro pictures (Intro_01, Intro_02, ...) at random.
    ''' </summary>
    Private Sub frmIntro_Load(sender As Object, e As EventArgs)
        pctBigImage.Image = ResMan.GetObject("Intro_" & Format(New Random().Next(1, GetLastResItemNr("Intro_") + 1), "00"))
    End Sub

    ''' <summary>
    ''' pnlFrontLine is the progress bar over pnlBackLine: done is the part of the start-up work done (0 to 1).
    ''' </summary>
    Friend Sub ShowProgress(done As Double)
        If InvokeRequired Then
            Invoke(New Action(Of Double)(AddressOf ShowProgress), done)
            Exit Sub
        End If
        pnlFrontLine.Width = CInt(pnlBackLine.Width * done)
        Application.DoEvents()
    End Sub

End Class
