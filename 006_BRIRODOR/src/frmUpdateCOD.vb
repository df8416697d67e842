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

    ''' <summary>
    ''' Asks the carrier to change the COD amount of a parcel of the local database; the confirmation
    ''' goes to the e-mail address given. The dialog closes once the request is accepted.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Dim amount As Decimal
        Dim dt As DataTable = dbQuery("SELECT clientnr, to_country FROM parcels WHERE parcelnr=?", ParcelNrFormat(txtParcelNum.Text))
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
            MessageBox.Show(GetMsg("NoParcelData"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If Not Decimal.TryParse(txtCod.Text.Replace(",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, amount) Then
            MessageBox.Show(GetMsg("OnlyNumber"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        CurrentParcel.ParcelNr = ParcelNrFormat(txtParcelNum.Text)
        CurrentParcel.ClientNr = NZ(dt.Rows(0)("clientnr"))
        CurrentParcel.to_addr.Country = NZ(dt.Rows(0)("to_country"))
        CurrentParcel.Cod = amount.ToString()
        AppSettings.This.GeneralSettings.ReportingEmail = txtEmail.Text
        Dim resp = COD.CODUtil.This.modifyCOD(CurrentParcel)
        If resp IsNot Nothing AndAlso resp.status Then
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show(If(resp?.errordesc, GetMsg("CODNotChanged")), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

End Class
