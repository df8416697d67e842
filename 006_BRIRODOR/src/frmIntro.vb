''' <summary>
''' Borderless intro form with no control box or taskbar entry.
''' </summary>
Public Class frmIntro

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmIntro_Load
    End Sub

End Class
