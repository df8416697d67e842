namespace BRIRODOR.ScanAndPrint
{
    partial class FrmCheckData
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmCheckData));
            this.pnlFrame = new System.Windows.Forms.Panel();
            this.grpParcel = new System.Windows.Forms.GroupBox();
            this.lblCurr = new System.Windows.Forms.Label();
            this.txtServices = new ErrTextBox();
            this.epGeneral = new System.Windows.Forms.ErrorProvider(this.components);
            this.lblServices = new System.Windows.Forms.Label();
            this.txtClientRef = new ErrTextBox();
            this.lblClientRef = new System.Windows.Forms.Label();
            this.txtCODRef = new ErrTextBox();
            this.lblCODRef = new System.Windows.Forms.Label();
            this.txtCODAmount = new ErrTextBox();
            this.lblCODAmount = new System.Windows.Forms.Label();
            this.txtWeight = new ErrTextBox();
            this.lblWeight = new System.Windows.Forms.Label();
            this.txtContent = new ErrTextBox();
            this.lblContent = new System.Windows.Forms.Label();
            this.txtPcs = new ErrTextBox();
            this.lblPcs = new System.Windows.Forms.Label();
            this.grpConsignee = new System.Windows.Forms.GroupBox();
            this.txtCHouseNumberInfo = new ErrTextBox();
            this.lblHouseNumberInfo = new System.Windows.Forms.Label();
            this.txtCHouseNumber = new ErrTextBox();
            this.lblHouseNumber = new System.Windows.Forms.Label();
            this.txtCEmail = new ErrTextBox();
            this.lblCEmail = new System.Windows.Forms.Label();
            this.txtCPhone = new ErrTextBox();
            this.lblCPhone = new System.Windows.Forms.Label();
            this.txtCContact = new ErrTextBox();
            this.lblCContact = new System.Windows.Forms.Label();
            this.txtCCountry = new ErrTextBox();
            this.lblCCountry = new System.Windows.Forms.Label();
            this.txtCZipCode = new ErrTextBox();
            this.lblCZipCode = new System.Windows.Forms.Label();
            this.txtCCity = new ErrTextBox();
            this.lblCCity = new System.Windows.Forms.Label();
            this.txtCAddress = new ErrTextBox();
            this.lblCAddress = new System.Windows.Forms.Label();
            this.txtCName = new ErrTextBox();
            this.lblCName = new System.Windows.Forms.Label();
            this.grpSender = new System.Windows.Forms.GroupBox();
            this.txtSHouseNumberInfo = new ErrTextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtSHouseNumber = new ErrTextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.txtClientNr = new ErrTextBox();
            this.lblClientNr = new System.Windows.Forms.Label();
            this.txtSEmail = new ErrTextBox();
            this.lblSEmail = new System.Windows.Forms.Label();
            this.txtSPhone = new ErrTextBox();
            this.lblSPhone = new System.Windows.Forms.Label();
            this.txtSContact = new ErrTextBox();
            this.lblSContact = new System.Windows.Forms.Label();
            this.txtSCountry = new ErrTextBox();
            this.lblSCountry = new System.Windows.Forms.Label();
            this.txtSZipCode = new ErrTextBox();
            this.lblSZipCode = new System.Windows.Forms.Label();
            this.txtSCity = new ErrTextBox();
            this.lblSCity = new System.Windows.Forms.Label();
            this.txtSAddress = new ErrTextBox();
            this.lblSAddress = new System.Windows.Forms.Label();
            this.txtSName = new ErrTextBox();
            this.lblSName = new System.Windows.Forms.Label();
            this.lblInfo = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.pnlFrame.SuspendLayout();
            this.grpParcel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.epGeneral)).BeginInit();
            this.grpConsignee.SuspendLayout();
            this.grpSender.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlFrame
            // 
            resources.ApplyResources(this.pnlFrame, "pnlFrame");
            this.pnlFrame.BackColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.pnlFrame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlFrame.Controls.Add(this.grpParcel);
            this.pnlFrame.Controls.Add(this.grpConsignee);
            this.pnlFrame.Controls.Add(this.grpSender);
            this.pnlFrame.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.pnlFrame.Name = "pnlFrame";
            // 
            // grpParcel
            // 
            resources.ApplyResources(this.grpParcel, "grpParcel");
            this.grpParcel.Controls.Add(this.lblCurr);
            this.grpParcel.Controls.Add(this.txtServices);
            this.grpParcel.Controls.Add(this.lblServices);
            this.grpParcel.Controls.Add(this.txtClientRef);
            this.grpParcel.Controls.Add(this.lblClientRef);
            this.grpParcel.Controls.Add(this.txtCODRef);
            this.grpParcel.Controls.Add(this.lblCODRef);
            this.grpParcel.Controls.Add(this.txtCODAmount);
            this.grpParcel.Controls.Add(this.lblCODAmount);
            this.grpParcel.Controls.Add(this.txtWeight);
            this.grpParcel.Controls.Add(this.lblWeight);
            this.grpParcel.Controls.Add(this.txtContent);
            this.grpParcel.Controls.Add(this.lblContent);
            this.grpParcel.Controls.Add(this.txtPcs);
            this.grpParcel.Controls.Add(this.lblPcs);
            this.grpParcel.Name = "grpParcel";
            this.grpParcel.TabStop = false;
            // 
            // lblCurr
            // 
            resources.ApplyResources(this.lblCurr, "lblCurr");
            this.lblCurr.Name = "lblCurr";
            // 
            // txtServices
            // 
            resources.ApplyResources(this.txtServices, "txtServices");
            this.txtServices.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtServices.BackColor_Error = System.Drawing.Color.Red;
            this.txtServices.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtServices.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtServices.ErrorProvider = this.epGeneral;
            this.txtServices.FieldID = "SERVICES";
            this.txtServices.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtServices.InternalErrorMessage = null;
            this.txtServices.IsValid = true;
            this.txtServices.Name = "txtServices";
            this.txtServices.Value = "";
            // 
            // epGeneral
            // 
            this.epGeneral.ContainerControl = this;
            // 
            // lblServices
            // 
            resources.ApplyResources(this.lblServices, "lblServices");
            this.lblServices.Name = "lblServices";
            // 
            // txtClientRef
            // 
            resources.ApplyResources(this.txtClientRef, "txtClientRef");
            this.txtClientRef.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtClientRef.BackColor_Error = System.Drawing.Color.Red;
            this.txtClientRef.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtClientRef.ErrorProvider = this.epGeneral;
            this.txtClientRef.FieldID = "CLIENT_REF";
            this.txtClientRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtClientRef.InternalErrorMessage = null;
            this.txtClientRef.IsValid = true;
            this.txtClientRef.Name = "txtClientRef";
            this.txtClientRef.Value = "";
            // 
            // lblClientRef
            // 
            resources.ApplyResources(this.lblClientRef, "lblClientRef");
            this.lblClientRef.Name = "lblClientRef";
            // 
            // txtCODRef
            // 
            resources.ApplyResources(this.txtCODRef, "txtCODRef");
            this.txtCODRef.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCODRef.BackColor_Error = System.Drawing.Color.Red;
            this.txtCODRef.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCODRef.ErrorProvider = this.epGeneral;
            this.txtCODRef.FieldID = "COD_REF";
            this.txtCODRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCODRef.InternalErrorMessage = null;
            this.txtCODRef.IsValid = true;
            this.txtCODRef.Name = "txtCODRef";
            this.txtCODRef.Value = "";
            // 
            // lblCODRef
            // 
            resources.ApplyResources(this.lblCODRef, "lblCODRef");
            this.lblCODRef.Name = "lblCODRef";
            // 
            // txtCODAmount
            // 
            resources.ApplyResources(this.txtCODAmount, "txtCODAmount");
            this.txtCODAmount.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCODAmount.BackColor_Error = System.Drawing.Color.Red;
            this.txtCODAmount.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCODAmount.ErrorProvider = this.epGeneral;
            this.txtCODAmount.FieldID = "COD";
            this.txtCODAmount.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCODAmount.InternalErrorMessage = null;
            this.txtCODAmount.IsValid = true;
            this.txtCODAmount.Name = "txtCODAmount";
            this.txtCODAmount.OnlyNumeric = true;
            this.txtCODAmount.Value = "";
            // 
            // lblCODAmount
            // 
            resources.ApplyResources(this.lblCODAmount, "lblCODAmount");
            this.lblCODAmount.Name = "lblCODAmount";
            // 
            // txtWeight
            // 
            resources.ApplyResources(this.txtWeight, "txtWeight");
            this.txtWeight.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtWeight.BackColor_Error = System.Drawing.Color.Red;
            this.txtWeight.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtWeight.ErrorProvider = this.epGeneral;
            this.txtWeight.FieldID = "WEIGHT";
            this.txtWeight.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtWeight.InternalErrorMessage = null;
            this.txtWeight.IsValid = true;
            this.txtWeight.Name = "txtWeight";
            this.txtWeight.OnlyNumeric = true;
            this.txtWeight.Value = "";
            // 
            // lblWeight
            // 
            resources.ApplyResources(this.lblWeight, "lblWeight");
            this.lblWeight.Name = "lblWeight";
            // 
            // txtContent
            // 
            resources.ApplyResources(this.txtContent, "txtContent");
            this.txtContent.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtContent.BackColor_Error = System.Drawing.Color.Red;
            this.txtContent.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtContent.ErrorProvider = this.epGeneral;
            this.txtContent.FieldID = "INFO";
            this.txtContent.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtContent.InternalErrorMessage = null;
            this.txtContent.IsValid = true;
            this.txtContent.Name = "txtContent";
            this.txtContent.Value = "";
            // 
            // lblContent
            // 
            resources.ApplyResources(this.lblContent, "lblContent");
            this.lblContent.Name = "lblContent";
            // 
            // txtPcs
            // 
            resources.ApplyResources(this.txtPcs, "txtPcs");
            this.txtPcs.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtPcs.BackColor_Error = System.Drawing.Color.Red;
            this.txtPcs.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtPcs.ErrorProvider = this.epGeneral;
            this.txtPcs.FieldID = "COUNT";
            this.txtPcs.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtPcs.InternalErrorMessage = null;
            this.txtPcs.IsValid = true;
            this.txtPcs.Name = "txtPcs";
            this.txtPcs.OnlyNumeric = true;
            this.txtPcs.Value = "";
            // 
            // lblPcs
            // 
            resources.ApplyResources(this.lblPcs, "lblPcs");
            this.lblPcs.Name = "lblPcs";
            // 
            // grpConsignee
            // 
            resources.ApplyResources(this.grpConsignee, "grpConsignee");
            this.grpConsignee.Controls.Add(this.txtCHouseNumberInfo);
            this.grpConsignee.Controls.Add(this.lblHouseNumberInfo);
            this.grpConsignee.Controls.Add(this.txtCHouseNumber);
            this.grpConsignee.Controls.Add(this.lblHouseNumber);
            this.grpConsignee.Controls.Add(this.txtCEmail);
            this.grpConsignee.Controls.Add(this.lblCEmail);
            this.grpConsignee.Controls.Add(this.txtCPhone);
            this.grpConsignee.Controls.Add(this.lblCPhone);
            this.grpConsignee.Controls.Add(this.txtCContact);
            this.grpConsignee.Controls.Add(this.lblCContact);
            this.grpConsignee.Controls.Add(this.txtCCountry);
            this.grpConsignee.Controls.Add(this.lblCCountry);
            this.grpConsignee.Controls.Add(this.txtCZipCode);
            this.grpConsignee.Controls.Add(this.lblCZipCode);
            this.grpConsignee.Controls.Add(this.txtCCity);
            this.grpConsignee.Controls.Add(this.lblCCity);
            this.grpConsignee.Controls.Add(this.txtCAddress);
            this.grpConsignee.Controls.Add(this.lblCAddress);
            this.grpConsignee.Controls.Add(this.txtCName);
            this.grpConsignee.Controls.Add(this.lblCName);
            this.grpConsignee.Name = "grpConsignee";
            this.grpConsignee.TabStop = false;
            // 
            // txtCHouseNumberInfo
            // 
            resources.ApplyResources(this.txtCHouseNumberInfo, "txtCHouseNumberInfo");
            this.txtCHouseNumberInfo.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCHouseNumberInfo.BackColor_Error = System.Drawing.Color.Red;
            this.txtCHouseNumberInfo.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCHouseNumberInfo.ErrorProvider = this.epGeneral;
            this.txtCHouseNumberInfo.FieldID = "TO_HOUSENUMBERINFO";
            this.txtCHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCHouseNumberInfo.InternalErrorMessage = null;
            this.txtCHouseNumberInfo.IsValid = true;
            this.txtCHouseNumberInfo.Name = "txtCHouseNumberInfo";
            this.txtCHouseNumberInfo.Value = "";
            // 
            // lblHouseNumberInfo
            // 
            resources.ApplyResources(this.lblHouseNumberInfo, "lblHouseNumberInfo");
            this.lblHouseNumberInfo.Name = "lblHouseNumberInfo";
            // 
            // txtCHouseNumber
            // 
            resources.ApplyResources(this.txtCHouseNumber, "txtCHouseNumber");
            this.txtCHouseNumber.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCHouseNumber.BackColor_Error = System.Drawing.Color.Red;
            this.txtCHouseNumber.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCHouseNumber.ErrorProvider = this.epGeneral;
            this.txtCHouseNumber.FieldID = "TO_HOUSENUMBER";
            this.txtCHouseNumber.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCHouseNumber.InternalErrorMessage = null;
            this.txtCHouseNumber.IsValid = true;
            this.txtCHouseNumber.Name = "txtCHouseNumber";
            this.txtCHouseNumber.Value = "";
            // 
            // lblHouseNumber
            // 
            resources.ApplyResources(this.lblHouseNumber, "lblHouseNumber");
            this.lblHouseNumber.Name = "lblHouseNumber";
            // 
            // txtCEmail
            // 
            resources.ApplyResources(this.txtCEmail, "txtCEmail");
            this.txtCEmail.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCEmail.BackColor_Error = System.Drawing.Color.Red;
            this.txtCEmail.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCEmail.ErrorProvider = this.epGeneral;
            this.txtCEmail.FieldID = "TO_EMAIL";
            this.txtCEmail.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCEmail.InternalErrorMessage = null;
            this.txtCEmail.IsEmail = true;
            this.txtCEmail.IsValid = true;
            this.txtCEmail.Name = "txtCEmail";
            this.txtCEmail.Value = "";
            // 
            // lblCEmail
            // 
            resources.ApplyResources(this.lblCEmail, "lblCEmail");
            this.lblCEmail.Name = "lblCEmail";
            // 
            // txtCPhone
            // 
            resources.ApplyResources(this.txtCPhone, "txtCPhone");
            this.txtCPhone.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCPhone.BackColor_Error = System.Drawing.Color.Red;
            this.txtCPhone.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCPhone.ErrorProvider = this.epGeneral;
            this.txtCPhone.FieldID = "TO_PHONE";
            this.txtCPhone.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCPhone.InternalErrorMessage = null;
            this.txtCPhone.IsValid = true;
            this.txtCPhone.Name = "txtCPhone";
            this.txtCPhone.Value = "";
            // 
            // lblCPhone
            // 
            resources.ApplyResources(this.lblCPhone, "lblCPhone");
            this.lblCPhone.Name = "lblCPhone";
            // 
            // txtCContact
            // 
            resources.ApplyResources(this.txtCContact, "txtCContact");
            this.txtCContact.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCContact.BackColor_Error = System.Drawing.Color.Red;
            this.txtCContact.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCContact.ErrorProvider = this.epGeneral;
            this.txtCContact.FieldID = "TO_CONTACT";
            this.txtCContact.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCContact.InternalErrorMessage = null;
            this.txtCContact.IsValid = true;
            this.txtCContact.Name = "txtCContact";
            this.txtCContact.Value = "";
            // 
            // lblCContact
            // 
            resources.ApplyResources(this.lblCContact, "lblCContact");
            this.lblCContact.Name = "lblCContact";
            // 
            // txtCCountry
            // 
            resources.ApplyResources(this.txtCCountry, "txtCCountry");
            this.txtCCountry.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCCountry.BackColor_Error = System.Drawing.Color.Red;
            this.txtCCountry.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCCountry.EmptyNotAllowed = true;
            this.txtCCountry.ErrorProvider = this.epGeneral;
            this.txtCCountry.FieldID = "TO_COUNTRY";
            this.txtCCountry.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCCountry.InternalErrorMessage = null;
            this.txtCCountry.IsValid = true;
            this.txtCCountry.Name = "txtCCountry";
            this.txtCCountry.Value = "";
            // 
            // lblCCountry
            // 
            resources.ApplyResources(this.lblCCountry, "lblCCountry");
            this.lblCCountry.Name = "lblCCountry";
            // 
            // txtCZipCode
            // 
            resources.ApplyResources(this.txtCZipCode, "txtCZipCode");
            this.txtCZipCode.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCZipCode.BackColor_Error = System.Drawing.Color.Red;
            this.txtCZipCode.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCZipCode.EmptyNotAllowed = true;
            this.txtCZipCode.ErrorProvider = this.epGeneral;
            this.txtCZipCode.FieldID = "TO_ZIP";
            this.txtCZipCode.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCZipCode.InternalErrorMessage = null;
            this.txtCZipCode.IsValid = true;
            this.txtCZipCode.Name = "txtCZipCode";
            this.txtCZipCode.Value = "";
            // 
            // lblCZipCode
            // 
            resources.ApplyResources(this.lblCZipCode, "lblCZipCode");
            this.lblCZipCode.Name = "lblCZipCode";
            // 
            // txtCCity
            // 
            resources.ApplyResources(this.txtCCity, "txtCCity");
            this.txtCCity.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCCity.BackColor_Error = System.Drawing.Color.Red;
            this.txtCCity.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCCity.EmptyNotAllowed = true;
            this.txtCCity.ErrorProvider = this.epGeneral;
            this.txtCCity.FieldID = "TO_CITY";
            this.txtCCity.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCCity.InternalErrorMessage = null;
            this.txtCCity.IsValid = true;
            this.txtCCity.Name = "txtCCity";
            this.txtCCity.Value = "";
            // 
            // lblCCity
            // 
            resources.ApplyResources(this.lblCCity, "lblCCity");
            this.lblCCity.Name = "lblCCity";
            // 
            // txtCAddress
            // 
            resources.ApplyResources(this.txtCAddress, "txtCAddress");
            this.txtCAddress.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCAddress.BackColor_Error = System.Drawing.Color.Red;
            this.txtCAddress.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCAddress.EmptyNotAllowed = true;
            this.txtCAddress.ErrorProvider = this.epGeneral;
            this.txtCAddress.FieldID = "TO_ADDRESS";
            this.txtCAddress.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCAddress.InternalErrorMessage = null;
            this.txtCAddress.IsValid = true;
            this.txtCAddress.Name = "txtCAddress";
            this.txtCAddress.Value = "";
            // 
            // lblCAddress
            // 
            resources.ApplyResources(this.lblCAddress, "lblCAddress");
            this.lblCAddress.Name = "lblCAddress";
            // 
            // txtCName
            // 
            resources.ApplyResources(this.txtCName, "txtCName");
            this.txtCName.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCName.BackColor_Error = System.Drawing.Color.Red;
            this.txtCName.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtCName.EmptyNotAllowed = true;
            this.txtCName.ErrorProvider = this.epGeneral;
            this.txtCName.FieldID = "TO_NAME";
            this.txtCName.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtCName.InternalErrorMessage = null;
            this.txtCName.IsValid = true;
            this.txtCName.Name = "txtCName";
            this.txtCName.Value = "";
            // 
            // lblCName
            // 
            resources.ApplyResources(this.lblCName, "lblCName");
            this.lblCName.Name = "lblCName";
            // 
            // grpSender
            // 
            resources.ApplyResources(this.grpSender, "grpSender");
            this.grpSender.Controls.Add(this.txtSHouseNumberInfo);
            this.grpSender.Controls.Add(this.label2);
            this.grpSender.Controls.Add(this.txtSHouseNumber);
            this.grpSender.Controls.Add(this.label1);
            this.grpSender.Controls.Add(this.txtClientNr);
            this.grpSender.Controls.Add(this.lblClientNr);
            this.grpSender.Controls.Add(this.txtSEmail);
            this.grpSender.Controls.Add(this.lblSEmail);
            this.grpSender.Controls.Add(this.txtSPhone);
            this.grpSender.Controls.Add(this.lblSPhone);
            this.grpSender.Controls.Add(this.txtSContact);
            this.grpSender.Controls.Add(this.lblSContact);
            this.grpSender.Controls.Add(this.txtSCountry);
            this.grpSender.Controls.Add(this.lblSCountry);
            this.grpSender.Controls.Add(this.txtSZipCode);
            this.grpSender.Controls.Add(this.lblSZipCode);
            this.grpSender.Controls.Add(this.txtSCity);
            this.grpSender.Controls.Add(this.lblSCity);
            this.grpSender.Controls.Add(this.txtSAddress);
            this.grpSender.Controls.Add(this.lblSAddress);
            this.grpSender.Controls.Add(this.txtSName);
            this.grpSender.Controls.Add(this.lblSName);
            this.grpSender.Name = "grpSender";
            this.grpSender.TabStop = false;
            // 
            // txtSHouseNumberInfo
            // 
            resources.ApplyResources(this.txtSHouseNumberInfo, "txtSHouseNumberInfo");
            this.txtSHouseNumberInfo.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSHouseNumberInfo.BackColor_Error = System.Drawing.Color.Red;
            this.txtSHouseNumberInfo.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSHouseNumberInfo.ErrorProvider = this.epGeneral;
            this.txtSHouseNumberInfo.FieldID = "FROM_HOUSENUMBERINFO";
            this.txtSHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSHouseNumberInfo.InternalErrorMessage = null;
            this.txtSHouseNumberInfo.IsValid = true;
            this.txtSHouseNumberInfo.Name = "txtSHouseNumberInfo";
            this.txtSHouseNumberInfo.Value = "";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // txtSHouseNumber
            // 
            resources.ApplyResources(this.txtSHouseNumber, "txtSHouseNumber");
            this.txtSHouseNumber.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSHouseNumber.BackColor_Error = System.Drawing.Color.Red;
            this.txtSHouseNumber.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSHouseNumber.ErrorProvider = this.epGeneral;
            this.txtSHouseNumber.FieldID = "FROM_HOUSENUMBER";
            this.txtSHouseNumber.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSHouseNumber.InternalErrorMessage = null;
            this.txtSHouseNumber.IsValid = true;
            this.txtSHouseNumber.Name = "txtSHouseNumber";
            this.txtSHouseNumber.Value = "";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // txtClientNr
            // 
            resources.ApplyResources(this.txtClientNr, "txtClientNr");
            this.txtClientNr.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtClientNr.BackColor_Error = System.Drawing.Color.Red;
            this.txtClientNr.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtClientNr.EmptyNotAllowed = true;
            this.txtClientNr.ErrorProvider = this.epGeneral;
            this.txtClientNr.FieldID = "CLIENTNR";
            this.txtClientNr.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtClientNr.InternalErrorMessage = null;
            this.txtClientNr.IsValid = true;
            this.txtClientNr.Name = "txtClientNr";
            this.txtClientNr.OnlyNumeric = true;
            this.txtClientNr.Value = "";
            // 
            // lblClientNr
            // 
            resources.ApplyResources(this.lblClientNr, "lblClientNr");
            this.lblClientNr.Name = "lblClientNr";
            // 
            // txtSEmail
            // 
            resources.ApplyResources(this.txtSEmail, "txtSEmail");
            this.txtSEmail.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSEmail.BackColor_Error = System.Drawing.Color.Red;
            this.txtSEmail.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSEmail.ErrorProvider = this.epGeneral;
            this.txtSEmail.FieldID = "FROM_EMAIL";
            this.txtSEmail.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSEmail.InternalErrorMessage = null;
            this.txtSEmail.IsEmail = true;
            this.txtSEmail.IsValid = true;
            this.txtSEmail.Name = "txtSEmail";
            this.txtSEmail.Value = "";
            // 
            // lblSEmail
            // 
            resources.ApplyResources(this.lblSEmail, "lblSEmail");
            this.lblSEmail.Name = "lblSEmail";
            // 
            // txtSPhone
            // 
            resources.ApplyResources(this.txtSPhone, "txtSPhone");
            this.txtSPhone.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSPhone.BackColor_Error = System.Drawing.Color.Red;
            this.txtSPhone.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSPhone.ErrorProvider = this.epGeneral;
            this.txtSPhone.FieldID = "FROM_PHONE";
            this.txtSPhone.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSPhone.InternalErrorMessage = null;
            this.txtSPhone.IsValid = true;
            this.txtSPhone.Name = "txtSPhone";
            this.txtSPhone.Value = "";
            // 
            // lblSPhone
            // 
            resources.ApplyResources(this.lblSPhone, "lblSPhone");
            this.lblSPhone.Name = "lblSPhone";
            // 
            // txtSContact
            // 
            resources.ApplyResources(this.txtSContact, "txtSContact");
            this.txtSContact.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSContact.BackColor_Error = System.Drawing.Color.Red;
            this.txtSContact.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSContact.ErrorProvider = this.epGeneral;
            this.txtSContact.FieldID = "FROM_CONTACT";
            this.txtSContact.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSContact.InternalErrorMessage = null;
            this.txtSContact.IsValid = true;
            this.txtSContact.Name = "txtSContact";
            this.txtSContact.Value = "";
            // 
            // lblSContact
            // 
            resources.ApplyResources(this.lblSContact, "lblSContact");
            this.lblSContact.Name = "lblSContact";
            // 
            // txtSCountry
            // 
            resources.ApplyResources(this.txtSCountry, "txtSCountry");
            this.txtSCountry.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSCountry.BackColor_Error = System.Drawing.Color.Red;
            this.txtSCountry.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSCountry.EmptyNotAllowed = true;
            this.txtSCountry.ErrorProvider = this.epGeneral;
            this.txtSCountry.FieldID = "FROM_COUNTRY";
            this.txtSCountry.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSCountry.InternalErrorMessage = null;
            this.txtSCountry.IsValid = true;
            this.txtSCountry.Name = "txtSCountry";
            this.txtSCountry.Value = "";
            // 
            // lblSCountry
            // 
            resources.ApplyResources(this.lblSCountry, "lblSCountry");
            this.lblSCountry.Name = "lblSCountry";
            // 
            // txtSZipCode
            // 
            resources.ApplyResources(this.txtSZipCode, "txtSZipCode");
            this.txtSZipCode.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSZipCode.BackColor_Error = System.Drawing.Color.Red;
            this.txtSZipCode.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSZipCode.EmptyNotAllowed = true;
            this.txtSZipCode.ErrorProvider = this.epGeneral;
            this.txtSZipCode.FieldID = "FROM_ZIP";
            this.txtSZipCode.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSZipCode.InternalErrorMessage = null;
            this.txtSZipCode.IsValid = true;
            this.txtSZipCode.Name = "txtSZipCode";
            this.txtSZipCode.Value = "";
            // 
            // lblSZipCode
            // 
            resources.ApplyResources(this.lblSZipCode, "lblSZipCode");
            this.lblSZipCode.Name = "lblSZipCode";
            // 
            // txtSCity
            // 
            resources.ApplyResources(this.txtSCity, "txtSCity");
            this.txtSCity.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSCity.BackColor_Error = System.Drawing.Color.Red;
            this.txtSCity.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSCity.EmptyNotAllowed = true;
            this.txtSCity.ErrorProvider = this.epGeneral;
            this.txtSCity.FieldID = "FROM_CITY";
            this.txtSCity.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSCity.InternalErrorMessage = null;
            this.txtSCity.IsValid = true;
            this.txtSCity.Name = "txtSCity";
            this.txtSCity.Value = "";
            // 
            // lblSCity
            // 
            resources.ApplyResources(this.lblSCity, "lblSCity");
            this.lblSCity.Name = "lblSCity";
            // 
            // txtSAddress
            // 
            resources.ApplyResources(this.txtSAddress, "txtSAddress");
            this.txtSAddress.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSAddress.BackColor_Error = System.Drawing.Color.Red;
            this.txtSAddress.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSAddress.EmptyNotAllowed = true;
            this.txtSAddress.ErrorProvider = this.epGeneral;
            this.txtSAddress.FieldID = "FROM_ADDRESS";
            this.txtSAddress.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSAddress.InternalErrorMessage = null;
            this.txtSAddress.IsValid = true;
            this.txtSAddress.Name = "txtSAddress";
            this.txtSAddress.Value = "";
            // 
            // lblSAddress
            // 
            resources.ApplyResources(this.lblSAddress, "lblSAddress");
            this.lblSAddress.Name = "lblSAddress";
            // 
            // txtSName
            // 
            resources.ApplyResources(this.txtSName, "txtSName");
            this.txtSName.BackColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSName.BackColor_Error = System.Drawing.Color.Red;
            this.txtSName.BackColor_Normal = System.Drawing.Color.FromArgb(255, 204, 0);
            this.txtSName.EmptyNotAllowed = true;
            this.txtSName.ErrorProvider = this.epGeneral;
            this.txtSName.FieldID = "FROM_NAME";
            this.txtSName.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.txtSName.InternalErrorMessage = null;
            this.txtSName.IsValid = true;
            this.txtSName.Name = "txtSName";
            this.txtSName.Value = "";
            // 
            // lblSName
            // 
            resources.ApplyResources(this.lblSName, "lblSName");
            this.lblSName.Name = "lblSName";
            // 
            // lblInfo
            // 
            resources.ApplyResources(this.lblInfo, "lblInfo");
            this.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblInfo.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.lblInfo.Name = "lblInfo";
            // 
            // btnOK
            // 
            resources.ApplyResources(this.btnOK, "btnOK");
            this.btnOK.BackColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.btnOK.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.btnOK.Image = global::BRIRODOR.Properties.Resources.ready;
            this.btnOK.Name = "btnOK";
            this.btnOK.UseVisualStyleBackColor = false;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            resources.ApplyResources(this.btnCancel, "btnCancel");
            this.btnCancel.BackColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0);
            this.btnCancel.Image = global::BRIRODOR.Properties.Resources.close;
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.UseVisualStyleBackColor = false;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // FrmCheckData
            // 
            this.AcceptButton = this.btnOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(6, 26, 177);
            this.Controls.Add(this.lblInfo);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.pnlFrame);
            this.Name = "FrmCheckData";
            this.Icon = global::BRIRODOR.Properties.Resources.BRIRODORIcon;
            this.Load += new System.EventHandler(this.FrmCheckData_Load);
            this.pnlFrame.ResumeLayout(false);
            this.grpParcel.ResumeLayout(false);
            this.grpParcel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.epGeneral)).EndInit();
            this.grpConsignee.ResumeLayout(false);
            this.grpConsignee.PerformLayout();
            this.grpSender.ResumeLayout(false);
            this.grpSender.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Panel pnlFrame;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Label lblInfo;
        private System.Windows.Forms.GroupBox grpSender;
        private ErrTextBox txtSName;
        private System.Windows.Forms.Label lblSName;
        private ErrTextBox txtSCity;
        private System.Windows.Forms.Label lblSCity;
        private ErrTextBox txtSAddress;
        private System.Windows.Forms.Label lblSAddress;
        private ErrTextBox txtSZipCode;
        private System.Windows.Forms.Label lblSZipCode;
        private ErrTextBox txtSCountry;
        private System.Windows.Forms.Label lblSCountry;
        private ErrTextBox txtSPhone;
        private System.Windows.Forms.Label lblSPhone;
        private ErrTextBox txtSContact;
        private System.Windows.Forms.Label lblSContact;
        private System.Windows.Forms.GroupBox grpParcel;
        private ErrTextBox txtServices;
        private System.Windows.Forms.Label lblServices;
        private ErrTextBox txtClientRef;
        private System.Windows.Forms.Label lblClientRef;
        private ErrTextBox txtCODRef;
        private System.Windows.Forms.Label lblCODRef;
        private ErrTextBox txtCODAmount;
        private System.Windows.Forms.Label lblCODAmount;
        private ErrTextBox txtWeight;
        private System.Windows.Forms.Label lblWeight;
        private ErrTextBox txtContent;
        private System.Windows.Forms.Label lblContent;
        private ErrTextBox txtPcs;
        private System.Windows.Forms.Label lblPcs;
        private System.Windows.Forms.GroupBox grpConsignee;
        private ErrTextBox txtCEmail;
        private System.Windows.Forms.Label lblCEmail;
        private ErrTextBox txtCPhone;
        private System.Windows.Forms.Label lblCPhone;
        private ErrTextBox txtCContact;
        private System.Windows.Forms.Label lblCContact;
        private ErrTextBox txtCCountry;
        private System.Windows.Forms.Label lblCCountry;
        private ErrTextBox txtCZipCode;
        private System.Windows.Forms.Label lblCZipCode;
        private ErrTextBox txtCCity;
        private System.Windows.Forms.Label lblCCity;
        private ErrTextBox txtCAddress;
        private System.Windows.Forms.Label lblCAddress;
        private ErrTextBox txtCName;
        private System.Windows.Forms.Label lblCName;
        private ErrTextBox txtSEmail;
        private System.Windows.Forms.Label lblSEmail;
        private System.Windows.Forms.ErrorProvider epGeneral;
        private System.Windows.Forms.Label lblCurr;
        private System.Windows.Forms.Label lblClientNr;
        private ErrTextBox txtClientNr;
        private ErrTextBox txtCHouseNumberInfo;
        private System.Windows.Forms.Label lblHouseNumberInfo;
        private ErrTextBox txtCHouseNumber;
        private System.Windows.Forms.Label lblHouseNumber;
        private ErrTextBox txtSHouseNumberInfo;
        private System.Windows.Forms.Label label2;
        private ErrTextBox txtSHouseNumber;
        private System.Windows.Forms.Label label1;
    }
}
