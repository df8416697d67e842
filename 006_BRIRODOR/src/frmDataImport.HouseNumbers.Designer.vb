Partial Class frmDataImport
	Inherits System.Windows.Forms.Form

	Friend WithEvents lblPHouseNumberInfo As System.Windows.Forms.Label
	Friend WithEvents txtPHouseNumberInfo As System.Windows.Forms.TextBox
	Friend WithEvents lblPHouseNumber As System.Windows.Forms.Label
	Friend WithEvents txtPHouseNumber As System.Windows.Forms.TextBox
	Friend WithEvents txtPCHouseNumberInfo As System.Windows.Forms.TextBox
	Friend WithEvents lblPCHouseNumberInfo As System.Windows.Forms.Label
	Friend WithEvents txtPCHouseNumber As System.Windows.Forms.TextBox
	Friend WithEvents lblPCHouseNumber As System.Windows.Forms.Label
	Friend WithEvents txtPSHouseNumberInfo As System.Windows.Forms.TextBox
	Friend WithEvents lblPSHouseNumberInfo As System.Windows.Forms.Label
	Friend WithEvents txtPSHouseNumber As System.Windows.Forms.TextBox
	Friend WithEvents lblPSHouseNumber As System.Windows.Forms.Label
	Friend WithEvents txtPSenderIdentityCardNumber As System.Windows.Forms.TextBox
	Friend WithEvents lblPSenderIdentityCardNumber As System.Windows.Forms.Label
	Friend WithEvents cmbSenderIdentityCardNumber As System.Windows.Forms.ComboBox
	Friend WithEvents lblSenderIdentityCardNumber As System.Windows.Forms.Label
	Friend WithEvents txtPServices As System.Windows.Forms.TextBox
End Class
