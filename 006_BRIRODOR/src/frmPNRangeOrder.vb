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

    ''' <summary>
    ''' The client numbers of the ranges, the given one chosen (else the first); another can be typed.
    ''' </summary>
    Private Sub frmPNRangeOrder_Load(sender As Object, e As EventArgs)
        cmbParcelRange.Items.AddRange(GetClientNrs())
        cmbParcelRange.Text = If(ClientNr, "")
        If cmbParcelRange.Text = "" AndAlso cmbParcelRange.Items.Count > 0 Then cmbParcelRange.SelectedIndex = 0
        chbIsExport.Checked = IsExport
        cmbParcelRange_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbParcelRange_SelectedIndexChanged(sender As Object, e As EventArgs)
        txtRemain.Text = Remaining(cmbParcelRange.Text, IsExport)
    End Sub

    Private Sub chbExport_CheckedChanged(sender As Object, e As EventArgs)
        IsExport = chbIsExport.Checked
        cmbParcelRange_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub txtRemain_TextChanged(sender As Object, e As EventArgs)
        txtRemain.BackColor = If(Val(txtRemain.Text) = 0, Color.Red, Color.White)
    End Sub

    ''' <summary>
    ''' The numbers left in the client's ranges, its export ones or the others.
    ''' </summary>
    Friend Shared Function Remaining(clientNr As String, export As Boolean) As Long
        Dim dt As DataTable = dbQuery("SELECT COALESCE(SUM(tonr - nextnr + 1), 0) FROM pnrange WHERE (clientnr=? OR clientnr=?) AND export=? AND nextnr<=tonr",
                                      Trim(clientNr), Trim(clientNr).PadLeft(9, "0"c), If(export, 1, 0))
        Return If(IsNothing(dt), 0, CLng(dt.Rows(0)(0)))
    End Function

    ''' <summary>
    ''' Orders a range for the client number from the carrier (PNRangeUtil.orderPNRange) and stores
    ''' it in pnrange, its numbers to be handed out from the first.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Dim cnr As Integer
        If Not Integer.TryParse(Trim(cmbParcelRange.Text), cnr) Then
            SetErrColor(cmbParcelRange, True)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim resp = DB.PNRangeUtil.This.orderPNRange(IsExport, cnr)
        Cursor = Cursors.Default
        If Not resp.status OrElse IsNothing(resp.data) Then
            MessageBox.Show(Me, resp.errordesc, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With resp.data
            If dbExec("INSERT INTO pnrange (clientnr, fromnr, tonr, nextnr, export, matchcode, b2c, pds) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                      CStr(.senderid), .fromnr, .tonr, .fromnr, If(IsExport, 1, 0), .matchcode, .b2c, .pds) <> 1 Then Exit Sub
        End With
        DB.ParcelNumberRanges.This.Reset()
        DialogResult = DialogResult.OK
    End Sub


    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
    End Sub

#End Region

End Class
