Imports System.ComponentModel
Imports CS_Common.Runtime.Utilities
Imports CS_Common.Runtime
Imports Utils

Partial Public Class frmPNRangeOrder

#Region "Variables"

    ''' <summary>
    ''' Set only by the two-argument constructor; otherwise Nothing and False.
    ''' </summary>
    Private ClientNr As String
    Private IsExport As Boolean

#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Chains to the parameterless constructor first, so controls and handlers exist before the
    ''' client number and export flag are stored.
    ''' </summary>
    Public Sub New(pClientNr As String, pExport As Boolean)
        Me.New()
        ClientNr = pClientNr
        IsExport = pExport
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf frmPNRangeOrder_Load
        AddHandler btnOk.Click, AddressOf btnOk_Click
        AddHandler cmbParcelRange.SelectedIndexChanged, AddressOf cmbParcelRange_SelectedIndexChanged
        AddHandler chbIsExport.CheckedChanged, AddressOf chbExport_CheckedChanged
        AddHandler txtRemain.TextChanged, AddressOf txtRemain_TextChanged
    End Sub

#End Region

#Region "Form Events"

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
    End Sub

#End Region

End Class
