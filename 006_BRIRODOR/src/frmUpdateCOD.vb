Imports CS_Common.Runtime.Utilities
Imports DalveTorMobile.Utils

Partial Public Class frmUpdateCOD

#Region "Private Var."

    Dim CurrentParcel As mdlDataStructures.ParcelData

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler btnOk.Click, AddressOf btnOk_Click
    End Sub

#End Region

#Region "Form Events"

    Private Sub frmUpdateCOD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtEmail.Text = GetXmlAttr("ClientEmail", "ConfEmail", "", "")
        ' Focus only takes effect on a visible control, so the form is shown first.
        Me.Show()
        txtParcelNum.Focus()
    End Sub

    Private Sub txtParcelNum_Leave(sender As Object, e As EventArgs) Handles txtParcelNum.Leave
        ' For example, " 12345" becomes "00000012345"; empty input becomes eleven zeros, and
        ' longer input stays as typed.
        txtParcelNum.Text = txtParcelNum.Text.Trim.PadLeft(11, "0"c)
    End Sub

#End Region

End Class
