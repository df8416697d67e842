namespace BRIRODOR.Smtp
{
    partial class FrmSendEmails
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSendEmails));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.btnHelp = new System.Windows.Forms.Button();
            this.pnlHelp = new System.Windows.Forms.Panel();
            this.btnSaveSettings = new System.Windows.Forms.Button();
            this.pnlSaveSettings = new System.Windows.Forms.Panel();
            this.btnSendTest = new System.Windows.Forms.Button();
            this.grpSettings = new System.Windows.Forms.GroupBox();
            this.chbCustSmtp = new System.Windows.Forms.CheckBox();
            this.txtSenderAddress = new System.Windows.Forms.TextBox();
            this.txtSenderName = new System.Windows.Forms.TextBox();
            this.txtCC = new System.Windows.Forms.TextBox();
            this.txtBCC = new System.Windows.Forms.TextBox();
            this.chbAuthReq = new System.Windows.Forms.CheckBox();
            this.txtHost = new System.Windows.Forms.TextBox();
            this.chbSSL = new System.Windows.Forms.CheckBox();
            this.lblPort = new System.Windows.Forms.Label();
            this.lblBCC = new System.Windows.Forms.Label();
            this.lblSenderAddress = new System.Windows.Forms.Label();
            this.lblCC = new System.Windows.Forms.Label();
            this.lblSenderName = new System.Windows.Forms.Label();
            this.lblHost = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            this.chbPOP3 = new System.Windows.Forms.CheckBox();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblUser = new System.Windows.Forms.Label();
            this.txtUser = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.numPort = new System.Windows.Forms.NumericUpDown();
            this.cmbProfiles = new System.Windows.Forms.ComboBox();
            this.grpBody = new System.Windows.Forms.GroupBox();
            this.btnAddVariable = new System.Windows.Forms.Button();
            this.lblBody = new System.Windows.Forms.Label();
            this.lblSubject = new System.Windows.Forms.Label();
            this.rtbBody = new BRIRODOR.Controls.MyRichTextBox();
            this.rtbSubject = new BRIRODOR.Controls.MyRichTextBox();
            this.lblProfil = new System.Windows.Forms.Label();
            this.btnRename = new System.Windows.Forms.Button();
            this.btnRemoveProfile = new System.Windows.Forms.Button();
            this.btnAddProfile = new System.Windows.Forms.Button();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.btnMaximize = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.btnSelect_All = new System.Windows.Forms.ToolStripButton();
            this.btnSelect_Clear = new System.Windows.Forms.ToolStripButton();
            this.btnSelect_FirstX = new System.Windows.Forms.ToolStripButton();
            this.btnSelect_Revert = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.btnRemove = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
            this.btnSendEmails = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.lblSearch = new System.Windows.Forms.ToolStripLabel();
            this.txtSearch = new System.Windows.Forms.ToolStripTextBox();
            this.btnInvalidEmailAddresses = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
            this.dgvList = new System.Windows.Forms.DataGridView();
            this.colSel = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.colPclType = new System.Windows.Forms.DataGridViewImageColumn();
            this.colProfile = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.colEmail = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colParcelNr = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colDate = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colSender = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colConsignee = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colZipCode = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colCity = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colAddress = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colCount = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colCOD = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colCODRef = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colClientRef = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colInvoicing = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colContent = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colEmailIsValid = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.colIsPSS = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.cmnuVariables = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.mnuPclID = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuPclID_First = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuPclID_List = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuPickupDate = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuCOD = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuCODSingleAmount = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuCODDetails = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSender = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderName = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderAddress = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderCity = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderZipCode = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderCountry = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSenderContact = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsig = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigName = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigAddress = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigCity = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigZipCode = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigCountry = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuConsigContact = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuClientRef = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuContent = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuCount = new System.Windows.Forms.ToolStripMenuItem();
            this.tt1 = new System.Windows.Forms.ToolTip(this.components);
            this.tmrHelpButtonHighlight = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.grpSettings.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numPort)).BeginInit();
            this.grpBody.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvList)).BeginInit();
            this.cmnuVariables.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            resources.ApplyResources(this.splitContainer1, "splitContainer1");
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.btnHelp);
            this.splitContainer1.Panel1.Controls.Add(this.pnlHelp);
            this.splitContainer1.Panel1.Controls.Add(this.btnSaveSettings);
            this.splitContainer1.Panel1.Controls.Add(this.pnlSaveSettings);
            this.splitContainer1.Panel1.Controls.Add(this.btnSendTest);
            this.splitContainer1.Panel1.Controls.Add(this.grpSettings);
            this.splitContainer1.Panel1.Controls.Add(this.cmbProfiles);
            this.splitContainer1.Panel1.Controls.Add(this.grpBody);
            this.splitContainer1.Panel1.Controls.Add(this.lblProfil);
            this.splitContainer1.Panel1.Controls.Add(this.btnRename);
            this.splitContainer1.Panel1.Controls.Add(this.btnRemoveProfile);
            this.splitContainer1.Panel1.Controls.Add(this.btnAddProfile);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.toolStrip1);
            this.splitContainer1.Panel2.Controls.Add(this.dgvList);
            // 
            // btnHelp
            // 
            resources.ApplyResources(this.btnHelp, "btnHelp");
            this.btnHelp.Name = "btnHelp";
            this.btnHelp.UseVisualStyleBackColor = true;
            this.btnHelp.Click += new System.EventHandler(this.btnHelp_Click);
            // 
            // pnlHelp
            // 
            this.pnlHelp.BackColor = System.Drawing.Color.Red;
            resources.ApplyResources(this.pnlHelp, "pnlHelp");
            this.pnlHelp.Name = "pnlHelp";
            // 
            // btnSaveSettings
            // 
            resources.ApplyResources(this.btnSaveSettings, "btnSaveSettings");
            this.btnSaveSettings.Name = "btnSaveSettings";
            this.btnSaveSettings.UseVisualStyleBackColor = true;
            this.btnSaveSettings.Click += new System.EventHandler(this.btnSaveSettings_Click);
            // 
            // pnlSaveSettings
            // 
            resources.ApplyResources(this.pnlSaveSettings, "pnlSaveSettings");
            this.pnlSaveSettings.BackColor = System.Drawing.Color.Red;
            this.pnlSaveSettings.Name = "pnlSaveSettings";
            // 
            // btnSendTest
            // 
            resources.ApplyResources(this.btnSendTest, "btnSendTest");
            this.btnSendTest.Name = "btnSendTest";
            this.btnSendTest.UseVisualStyleBackColor = true;
            this.btnSendTest.Click += new System.EventHandler(this.btnSendTest_Click);
            // 
            // grpSettings
            // 
            resources.ApplyResources(this.grpSettings, "grpSettings");
            this.grpSettings.Controls.Add(this.chbCustSmtp);
            this.grpSettings.Controls.Add(this.txtSenderAddress);
            this.grpSettings.Controls.Add(this.txtSenderName);
            this.grpSettings.Controls.Add(this.txtCC);
            this.grpSettings.Controls.Add(this.txtBCC);
            this.grpSettings.Controls.Add(this.chbAuthReq);
            this.grpSettings.Controls.Add(this.txtHost);
            this.grpSettings.Controls.Add(this.chbSSL);
            this.grpSettings.Controls.Add(this.lblPort);
            this.grpSettings.Controls.Add(this.lblBCC);
            this.grpSettings.Controls.Add(this.lblSenderAddress);
            this.grpSettings.Controls.Add(this.lblCC);
            this.grpSettings.Controls.Add(this.lblSenderName);
            this.grpSettings.Controls.Add(this.lblHost);
            this.grpSettings.Controls.Add(this.panel1);
            this.grpSettings.Controls.Add(this.numPort);
            this.grpSettings.Name = "grpSettings";
            this.grpSettings.TabStop = false;
            // 
            // chbCustSmtp
            // 
            resources.ApplyResources(this.chbCustSmtp, "chbCustSmtp");
            this.chbCustSmtp.Name = "chbCustSmtp";
            this.chbCustSmtp.UseVisualStyleBackColor = true;
            // 
            // txtSenderAddress
            // 
            resources.ApplyResources(this.txtSenderAddress, "txtSenderAddress");
            this.txtSenderAddress.Name = "txtSenderAddress";
            // 
            // txtSenderName
            // 
            resources.ApplyResources(this.txtSenderName, "txtSenderName");
            this.txtSenderName.Name = "txtSenderName";
            // 
            // txtCC
            // 
            resources.ApplyResources(this.txtCC, "txtCC");
            this.txtCC.Name = "txtCC";
            // 
            // txtBCC
            // 
            resources.ApplyResources(this.txtBCC, "txtBCC");
            this.txtBCC.Name = "txtBCC";
            // 
            // chbAuthReq
            // 
            resources.ApplyResources(this.chbAuthReq, "chbAuthReq");
            this.chbAuthReq.BackColor = System.Drawing.Color.White;
            this.chbAuthReq.Name = "chbAuthReq";
            this.chbAuthReq.UseVisualStyleBackColor = false;
            this.chbAuthReq.CheckedChanged += new System.EventHandler(this.chbAuthReq_CheckedChanged);
            // 
            // txtHost
            // 
            resources.ApplyResources(this.txtHost, "txtHost");
            this.txtHost.Name = "txtHost";
            // 
            // chbSSL
            // 
            resources.ApplyResources(this.chbSSL, "chbSSL");
            this.chbSSL.Name = "chbSSL";
            this.chbSSL.UseVisualStyleBackColor = true;
            // 
            // lblPort
            // 
            resources.ApplyResources(this.lblPort, "lblPort");
            this.lblPort.Name = "lblPort";
            // 
            // lblBCC
            // 
            resources.ApplyResources(this.lblBCC, "lblBCC");
            this.lblBCC.Name = "lblBCC";
            // 
            // lblSenderAddress
            // 
            resources.ApplyResources(this.lblSenderAddress, "lblSenderAddress");
            this.lblSenderAddress.Name = "lblSenderAddress";
            // 
            // lblCC
            // 
            resources.ApplyResources(this.lblCC, "lblCC");
            this.lblCC.Name = "lblCC";
            // 
            // lblSenderName
            // 
            resources.ApplyResources(this.lblSenderName, "lblSenderName");
            this.lblSenderName.Name = "lblSenderName";
            // 
            // lblHost
            // 
            resources.ApplyResources(this.lblHost, "lblHost");
            this.lblHost.Name = "lblHost";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.chbPOP3);
            this.panel1.Controls.Add(this.txtPassword);
            this.panel1.Controls.Add(this.lblUser);
            this.panel1.Controls.Add(this.txtUser);
            this.panel1.Controls.Add(this.lblPassword);
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.Name = "panel1";
            // 
            // chbPOP3
            // 
            resources.ApplyResources(this.chbPOP3, "chbPOP3");
            this.chbPOP3.BackColor = System.Drawing.Color.White;
            this.chbPOP3.Name = "chbPOP3";
            this.chbPOP3.UseVisualStyleBackColor = false;
            this.chbPOP3.Click += new System.EventHandler(this.chbPOP3_Click);
            // 
            // txtPassword
            // 
            resources.ApplyResources(this.txtPassword, "txtPassword");
            this.txtPassword.Name = "txtPassword";
            // 
            // lblUser
            // 
            resources.ApplyResources(this.lblUser, "lblUser");
            this.lblUser.BackColor = System.Drawing.Color.White;
            this.lblUser.Name = "lblUser";
            // 
            // txtUser
            // 
            resources.ApplyResources(this.txtUser, "txtUser");
            this.txtUser.Name = "txtUser";
            // 
            // lblPassword
            // 
            resources.ApplyResources(this.lblPassword, "lblPassword");
            this.lblPassword.BackColor = System.Drawing.Color.White;
            this.lblPassword.Name = "lblPassword";
            // 
            // numPort
            // 
            resources.ApplyResources(this.numPort, "numPort");
            this.numPort.Maximum = new decimal(new int[] { 65535, 0, 0, 0 });
            this.numPort.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.numPort.Name = "numPort";
            this.numPort.Value = new decimal(new int[] { 25, 0, 0, 0 });
            // 
            // cmbProfiles
            // 
            this.cmbProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbProfiles.FormattingEnabled = true;
            resources.ApplyResources(this.cmbProfiles, "cmbProfiles");
            this.cmbProfiles.Name = "cmbProfiles";
            this.cmbProfiles.SelectedValueChanged += new System.EventHandler(this.cmbProfiles_SelectedValueChanged);
            // 
            // grpBody
            // 
            resources.ApplyResources(this.grpBody, "grpBody");
            this.grpBody.Controls.Add(this.btnAddVariable);
            this.grpBody.Controls.Add(this.lblBody);
            this.grpBody.Controls.Add(this.lblSubject);
            this.grpBody.Controls.Add(this.rtbBody);
            this.grpBody.Controls.Add(this.rtbSubject);
            this.grpBody.Name = "grpBody";
            this.grpBody.TabStop = false;
            // 
            // btnAddVariable
            // 
            resources.ApplyResources(this.btnAddVariable, "btnAddVariable");
            this.btnAddVariable.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.btnAddVariable.FlatAppearance.BorderColor = System.Drawing.Color.Yellow;
            this.btnAddVariable.FlatAppearance.BorderSize = 3;
            this.btnAddVariable.Name = "btnAddVariable";
            this.btnAddVariable.UseVisualStyleBackColor = false;
            this.btnAddVariable.Click += new System.EventHandler(this.btnAddVariable_Click);
            // 
            // lblBody
            // 
            resources.ApplyResources(this.lblBody, "lblBody");
            this.lblBody.Name = "lblBody";
            // 
            // lblSubject
            // 
            resources.ApplyResources(this.lblSubject, "lblSubject");
            this.lblSubject.Name = "lblSubject";
            // 
            // rtbBody
            // 
            resources.ApplyResources(this.rtbBody, "rtbBody");
            this.rtbBody.HighlightBackColor = System.Drawing.Color.Yellow;
            this.rtbBody.HighlightForeColor = System.Drawing.SystemColors.WindowText;
            this.rtbBody.HighlightRegex = "#[^#]*#";
            this.rtbBody.Name = "rtbBody";
            this.rtbBody.Tag = "";
            this.rtbBody.Enter += new System.EventHandler(this.rtbBody_Enter);
            this.rtbBody.Leave += new System.EventHandler(this.rtbs_Leave);
            // 
            // rtbSubject
            // 
            resources.ApplyResources(this.rtbSubject, "rtbSubject");
            this.rtbSubject.HighlightBackColor = System.Drawing.Color.Yellow;
            this.rtbSubject.HighlightForeColor = System.Drawing.SystemColors.WindowText;
            this.rtbSubject.HighlightRegex = "#[^#]*#";
            this.rtbSubject.Name = "rtbSubject";
            this.rtbSubject.Tag = "";
            this.rtbSubject.Enter += new System.EventHandler(this.rtbSubject_Enter);
            this.rtbSubject.Leave += new System.EventHandler(this.rtbs_Leave);
            // 
            // lblProfil
            // 
            resources.ApplyResources(this.lblProfil, "lblProfil");
            this.lblProfil.Name = "lblProfil";
            // 
            // btnRename
            // 
            resources.ApplyResources(this.btnRename, "btnRename");
            this.btnRename.Name = "btnRename";
            this.btnRename.UseVisualStyleBackColor = true;
            this.btnRename.Click += new System.EventHandler(this.btnRename_Click);
            // 
            // btnRemoveProfile
            // 
            resources.ApplyResources(this.btnRemoveProfile, "btnRemoveProfile");
            this.btnRemoveProfile.Name = "btnRemoveProfile";
            this.btnRemoveProfile.UseVisualStyleBackColor = true;
            this.btnRemoveProfile.Click += new System.EventHandler(this.btnRemoveProfile_Click);
            // 
            // btnAddProfile
            // 
            resources.ApplyResources(this.btnAddProfile, "btnAddProfile");
            this.btnAddProfile.Name = "btnAddProfile";
            this.btnAddProfile.UseVisualStyleBackColor = true;
            this.btnAddProfile.Click += new System.EventHandler(this.btnAddProfile_Click);
            // 
            // toolStrip1
            // 
            resources.ApplyResources(this.toolStrip1, "toolStrip1");
            this.toolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStrip1.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnMaximize,
            this.toolStripSeparator3,
            this.btnSelect_All,
            this.btnSelect_Clear,
            this.btnSelect_FirstX,
            this.btnSelect_Revert,
            this.toolStripSeparator1,
            this.btnRemove,
            this.toolStripSeparator4,
            this.toolStripSeparator5,
            this.btnSendEmails,
            this.toolStripSeparator2,
            this.lblSearch,
            this.txtSearch,
            this.btnInvalidEmailAddresses,
            this.toolStripSeparator6});
            this.toolStrip1.Name = "toolStrip1";
            // 
            // btnMaximize
            // 
            this.btnMaximize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnMaximize.Image = BRIRODOR.Properties.Resources.Maximize;
            resources.ApplyResources(this.btnMaximize, "btnMaximize");
            this.btnMaximize.Name = "btnMaximize";
            this.btnMaximize.Click += new System.EventHandler(this.btnMaximize_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            resources.ApplyResources(this.toolStripSeparator3, "toolStripSeparator3");
            // 
            // btnSelect_All
            // 
            this.btnSelect_All.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSelect_All.Image = BRIRODOR.Properties.Resources.select_all;
            resources.ApplyResources(this.btnSelect_All, "btnSelect_All");
            this.btnSelect_All.Name = "btnSelect_All";
            this.btnSelect_All.Click += new System.EventHandler(this.btnSelect_All_Click);
            // 
            // btnSelect_Clear
            // 
            this.btnSelect_Clear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSelect_Clear.Image = BRIRODOR.Properties.Resources.select_clear;
            resources.ApplyResources(this.btnSelect_Clear, "btnSelect_Clear");
            this.btnSelect_Clear.Name = "btnSelect_Clear";
            this.btnSelect_Clear.Click += new System.EventHandler(this.btnSelect_Clear_Click);
            // 
            // btnSelect_FirstX
            // 
            this.btnSelect_FirstX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSelect_FirstX.Image = BRIRODOR.Properties.Resources.select_firstx;
            resources.ApplyResources(this.btnSelect_FirstX, "btnSelect_FirstX");
            this.btnSelect_FirstX.Name = "btnSelect_FirstX";
            this.btnSelect_FirstX.Click += new System.EventHandler(this.btnSelect_FirstX_Click);
            // 
            // btnSelect_Revert
            // 
            this.btnSelect_Revert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSelect_Revert.Image = BRIRODOR.Properties.Resources.select_revert;
            resources.ApplyResources(this.btnSelect_Revert, "btnSelect_Revert");
            this.btnSelect_Revert.Name = "btnSelect_Revert";
            this.btnSelect_Revert.Click += new System.EventHandler(this.btnSelect_Revert_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            resources.ApplyResources(this.toolStripSeparator1, "toolStripSeparator1");
            // 
            // btnRemove
            // 
            resources.ApplyResources(this.btnRemove, "btnRemove");
            this.btnRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnRemove.Image = BRIRODOR.Properties.Resources.@remove;
            this.btnRemove.Name = "btnRemove";
            this.btnRemove.Click += new System.EventHandler(this.btnRemove_Click);
            // 
            // toolStripSeparator4
            // 
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            resources.ApplyResources(this.toolStripSeparator4, "toolStripSeparator4");
            // 
            // toolStripSeparator5
            // 
            this.toolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.toolStripSeparator5.Name = "toolStripSeparator5";
            resources.ApplyResources(this.toolStripSeparator5, "toolStripSeparator5");
            // 
            // btnSendEmails
            // 
            this.btnSendEmails.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            resources.ApplyResources(this.btnSendEmails, "btnSendEmails");
            this.btnSendEmails.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.btnSendEmails.Image = BRIRODOR.Properties.Resources.Forward;
            this.btnSendEmails.Name = "btnSendEmails";
            this.btnSendEmails.Click += new System.EventHandler(this.btnSendEmails_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            resources.ApplyResources(this.toolStripSeparator2, "toolStripSeparator2");
            // 
            // lblSearch
            // 
            this.lblSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            resources.ApplyResources(this.lblSearch, "lblSearch");
            this.lblSearch.BackgroundImage = BRIRODOR.Properties.Resources.search1;
            this.lblSearch.Name = "lblSearch";
            // 
            // txtSearch
            // 
            this.txtSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            resources.ApplyResources(this.txtSearch, "txtSearch");
            this.txtSearch.Name = "txtSearch";
            this.txtSearch.Enter += new System.EventHandler(this.txtSearch_Enter);
            this.txtSearch.Leave += new System.EventHandler(this.txtSearch_Leave);
            this.txtSearch.Click += new System.EventHandler(this.txtSearch_Click);
            this.txtSearch.TextChanged += new System.EventHandler(this.txtSearch_TextChanged);
            // 
            // btnInvalidEmailAddresses
            // 
            this.btnInvalidEmailAddresses.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.btnInvalidEmailAddresses.CheckOnClick = true;
            resources.ApplyResources(this.btnInvalidEmailAddresses, "btnInvalidEmailAddresses");
            this.btnInvalidEmailAddresses.Image = BRIRODOR.Properties.Resources.Warning;
            this.btnInvalidEmailAddresses.Name = "btnInvalidEmailAddresses";
            this.btnInvalidEmailAddresses.Click += new System.EventHandler(this.btnInvalidEmailAddresses_Click);
            // 
            // toolStripSeparator6
            // 
            this.toolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.toolStripSeparator6.Name = "toolStripSeparator6";
            resources.ApplyResources(this.toolStripSeparator6, "toolStripSeparator6");
            // 
            // dgvList
            // 
            this.dgvList.AllowUserToAddRows = false;
            this.dgvList.AllowUserToDeleteRows = false;
            this.dgvList.AllowUserToOrderColumns = true;
            this.dgvList.AllowUserToResizeRows = false;
            resources.ApplyResources(this.dgvList, "dgvList");
            this.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvList.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colSel,
            this.colPclType,
            this.colProfile,
            this.colEmail,
            this.colParcelNr,
            this.colDate,
            this.colSender,
            this.colConsignee,
            this.colZipCode,
            this.colCity,
            this.colAddress,
            this.colCount,
            this.colCOD,
            this.colCODRef,
            this.colClientRef,
            this.colInvoicing,
            this.colContent,
            this.colEmailIsValid,
            this.colIsPSS});
            this.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter;
            this.dgvList.MultiSelect = false;
            this.dgvList.Name = "dgvList";
            this.dgvList.RowHeadersVisible = false;
            this.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvList.VirtualMode = true;
            this.dgvList.CellErrorTextNeeded += new System.Windows.Forms.DataGridViewCellErrorTextNeededEventHandler(this.dgvList_CellErrorTextNeeded);
            this.dgvList.CellToolTipTextNeeded += new System.Windows.Forms.DataGridViewCellToolTipTextNeededEventHandler(this.dgvList_CellToolTipTextNeeded);
            this.dgvList.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvList_CellValueChanged);
            this.dgvList.CellValueNeeded += new System.Windows.Forms.DataGridViewCellValueEventHandler(this.dgvList_CellValueNeeded);
            this.dgvList.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler(this.dgvList_DataError);
            // 
            // colSel
            // 
            this.colSel.DataPropertyName = "Checked";
            resources.ApplyResources(this.colSel, "colSel");
            this.colSel.Name = "colSel";
            // 
            // colPclType
            // 
            this.colPclType.DataPropertyName = "PclType";
            resources.ApplyResources(this.colPclType, "colPclType");
            this.colPclType.Name = "colPclType";
            this.colPclType.ReadOnly = true;
            // 
            // colProfile
            // 
            this.colProfile.DataPropertyName = "ProfileID";
            resources.ApplyResources(this.colProfile, "colProfile");
            this.colProfile.Name = "colProfile";
            this.colProfile.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.colProfile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            // 
            // colEmail
            // 
            this.colEmail.DataPropertyName = "email";
            resources.ApplyResources(this.colEmail, "colEmail");
            this.colEmail.Name = "colEmail";
            // 
            // colParcelNr
            // 
            this.colParcelNr.DataPropertyName = "FirstPclID";
            dataGridViewCellStyle1.Format = "00000000000";
            this.colParcelNr.DefaultCellStyle = dataGridViewCellStyle1;
            resources.ApplyResources(this.colParcelNr, "colParcelNr");
            this.colParcelNr.Name = "colParcelNr";
            this.colParcelNr.ReadOnly = true;
            // 
            // colDate
            // 
            this.colDate.DataPropertyName = "Imported";
            resources.ApplyResources(this.colDate, "colDate");
            this.colDate.Name = "colDate";
            this.colDate.ReadOnly = true;
            // 
            // colSender
            // 
            this.colSender.DataPropertyName = "SenderName";
            resources.ApplyResources(this.colSender, "colSender");
            this.colSender.Name = "colSender";
            this.colSender.ReadOnly = true;
            // 
            // colConsignee
            // 
            this.colConsignee.DataPropertyName = "ConsigName";
            resources.ApplyResources(this.colConsignee, "colConsignee");
            this.colConsignee.Name = "colConsignee";
            this.colConsignee.ReadOnly = true;
            // 
            // colZipCode
            // 
            this.colZipCode.DataPropertyName = "ConsigCCZipcode";
            resources.ApplyResources(this.colZipCode, "colZipCode");
            this.colZipCode.Name = "colZipCode";
            this.colZipCode.ReadOnly = true;
            // 
            // colCity
            // 
            this.colCity.DataPropertyName = "ConsigCity";
            resources.ApplyResources(this.colCity, "colCity");
            this.colCity.Name = "colCity";
            this.colCity.ReadOnly = true;
            // 
            // colAddress
            // 
            this.colAddress.DataPropertyName = "ConsigAddress";
            resources.ApplyResources(this.colAddress, "colAddress");
            this.colAddress.Name = "colAddress";
            this.colAddress.ReadOnly = true;
            // 
            // colCount
            // 
            this.colCount.DataPropertyName = "Pcs";
            resources.ApplyResources(this.colCount, "colCount");
            this.colCount.Name = "colCount";
            this.colCount.ReadOnly = true;
            // 
            // colCOD
            // 
            this.colCOD.DataPropertyName = "CODAmount";
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            this.colCOD.DefaultCellStyle = dataGridViewCellStyle2;
            resources.ApplyResources(this.colCOD, "colCOD");
            this.colCOD.Name = "colCOD";
            this.colCOD.ReadOnly = true;
            // 
            // colCODRef
            // 
            this.colCODRef.DataPropertyName = "CODRef";
            resources.ApplyResources(this.colCODRef, "colCODRef");
            this.colCODRef.Name = "colCODRef";
            this.colCODRef.ReadOnly = true;
            // 
            // colClientRef
            // 
            this.colClientRef.DataPropertyName = "ClientRef";
            resources.ApplyResources(this.colClientRef, "colClientRef");
            this.colClientRef.Name = "colClientRef";
            this.colClientRef.ReadOnly = true;
            // 
            // colInvoicing
            // 
            this.colInvoicing.DataPropertyName = "Invoicing";
            resources.ApplyResources(this.colInvoicing, "colInvoicing");
            this.colInvoicing.Name = "colInvoicing";
            this.colInvoicing.ReadOnly = true;
            // 
            // colContent
            // 
            this.colContent.DataPropertyName = "Content";
            resources.ApplyResources(this.colContent, "colContent");
            this.colContent.Name = "colContent";
            this.colContent.ReadOnly = true;
            // 
            // colEmailIsValid
            // 
            this.colEmailIsValid.DataPropertyName = "EmailIsValid";
            resources.ApplyResources(this.colEmailIsValid, "colEmailIsValid");
            this.colEmailIsValid.Name = "colEmailIsValid";
            this.colEmailIsValid.ReadOnly = true;
            // 
            // colIsPSS
            // 
            this.colIsPSS.DataPropertyName = "IsPSS";
            resources.ApplyResources(this.colIsPSS, "colIsPSS");
            this.colIsPSS.Name = "colIsPSS";
            this.colIsPSS.ReadOnly = true;
            // 
            // cmnuVariables
            // 
            this.cmnuVariables.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuPclID,
            this.mnuPickupDate,
            this.mnuCOD,
            this.mnuSender,
            this.mnuConsig,
            this.mnuClientRef,
            this.mnuContent,
            this.mnuCount});
            this.cmnuVariables.Name = "cmnuVariables";
            resources.ApplyResources(this.cmnuVariables, "cmnuVariables");
            // 
            // mnuPclID
            // 
            this.mnuPclID.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuPclID_First,
            this.mnuPclID_List});
            this.mnuPclID.Name = "mnuPclID";
            resources.ApplyResources(this.mnuPclID, "mnuPclID");
            // 
            // mnuPclID_First
            // 
            this.mnuPclID_First.Name = "mnuPclID_First";
            resources.ApplyResources(this.mnuPclID_First, "mnuPclID_First");
            this.mnuPclID_First.Tag = "ParcelNr";
            this.mnuPclID_First.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuPclID_List
            // 
            this.mnuPclID_List.Name = "mnuPclID_List";
            resources.ApplyResources(this.mnuPclID_List, "mnuPclID_List");
            this.mnuPclID_List.Tag = "ParcelNr_List";
            this.mnuPclID_List.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuPickupDate
            // 
            this.mnuPickupDate.Name = "mnuPickupDate";
            resources.ApplyResources(this.mnuPickupDate, "mnuPickupDate");
            this.mnuPickupDate.Tag = "PickupDate";
            this.mnuPickupDate.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuCOD
            // 
            this.mnuCOD.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuCODSingleAmount,
            this.mnuCODDetails});
            this.mnuCOD.Name = "mnuCOD";
            resources.ApplyResources(this.mnuCOD, "mnuCOD");
            // 
            // mnuCODSingleAmount
            // 
            this.mnuCODSingleAmount.Name = "mnuCODSingleAmount";
            resources.ApplyResources(this.mnuCODSingleAmount, "mnuCODSingleAmount");
            this.mnuCODSingleAmount.Tag = "COD";
            this.mnuCODSingleAmount.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuCODDetails
            // 
            this.mnuCODDetails.Name = "mnuCODDetails";
            resources.ApplyResources(this.mnuCODDetails, "mnuCODDetails");
            this.mnuCODDetails.Tag = "COD_List";
            this.mnuCODDetails.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSender
            // 
            this.mnuSender.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuSenderName,
            this.mnuSenderAddress,
            this.mnuSenderCity,
            this.mnuSenderZipCode,
            this.mnuSenderCountry,
            this.mnuSenderContact});
            this.mnuSender.Name = "mnuSender";
            resources.ApplyResources(this.mnuSender, "mnuSender");
            // 
            // mnuSenderName
            // 
            this.mnuSenderName.Name = "mnuSenderName";
            resources.ApplyResources(this.mnuSenderName, "mnuSenderName");
            this.mnuSenderName.Tag = "From_Name";
            this.mnuSenderName.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSenderAddress
            // 
            this.mnuSenderAddress.Name = "mnuSenderAddress";
            resources.ApplyResources(this.mnuSenderAddress, "mnuSenderAddress");
            this.mnuSenderAddress.Tag = "From_Address";
            this.mnuSenderAddress.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSenderCity
            // 
            this.mnuSenderCity.Name = "mnuSenderCity";
            resources.ApplyResources(this.mnuSenderCity, "mnuSenderCity");
            this.mnuSenderCity.Tag = "From_City";
            this.mnuSenderCity.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSenderZipCode
            // 
            this.mnuSenderZipCode.Name = "mnuSenderZipCode";
            resources.ApplyResources(this.mnuSenderZipCode, "mnuSenderZipCode");
            this.mnuSenderZipCode.Tag = "From_Zipcode";
            this.mnuSenderZipCode.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSenderCountry
            // 
            this.mnuSenderCountry.Name = "mnuSenderCountry";
            resources.ApplyResources(this.mnuSenderCountry, "mnuSenderCountry");
            this.mnuSenderCountry.Tag = "From_Country";
            this.mnuSenderCountry.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuSenderContact
            // 
            this.mnuSenderContact.Name = "mnuSenderContact";
            resources.ApplyResources(this.mnuSenderContact, "mnuSenderContact");
            this.mnuSenderContact.Tag = "From_Contact";
            this.mnuSenderContact.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsig
            // 
            this.mnuConsig.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuConsigName,
            this.mnuConsigAddress,
            this.mnuConsigCity,
            this.mnuConsigZipCode,
            this.mnuConsigCountry,
            this.mnuConsigContact});
            this.mnuConsig.Name = "mnuConsig";
            resources.ApplyResources(this.mnuConsig, "mnuConsig");
            // 
            // mnuConsigName
            // 
            this.mnuConsigName.Name = "mnuConsigName";
            resources.ApplyResources(this.mnuConsigName, "mnuConsigName");
            this.mnuConsigName.Tag = "To_Name";
            this.mnuConsigName.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsigAddress
            // 
            this.mnuConsigAddress.Name = "mnuConsigAddress";
            resources.ApplyResources(this.mnuConsigAddress, "mnuConsigAddress");
            this.mnuConsigAddress.Tag = "To_Address";
            this.mnuConsigAddress.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsigCity
            // 
            this.mnuConsigCity.Name = "mnuConsigCity";
            resources.ApplyResources(this.mnuConsigCity, "mnuConsigCity");
            this.mnuConsigCity.Tag = "To_City";
            this.mnuConsigCity.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsigZipCode
            // 
            this.mnuConsigZipCode.Name = "mnuConsigZipCode";
            resources.ApplyResources(this.mnuConsigZipCode, "mnuConsigZipCode");
            this.mnuConsigZipCode.Tag = "To_Zipcode";
            this.mnuConsigZipCode.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsigCountry
            // 
            this.mnuConsigCountry.Name = "mnuConsigCountry";
            resources.ApplyResources(this.mnuConsigCountry, "mnuConsigCountry");
            this.mnuConsigCountry.Tag = "To_Country";
            this.mnuConsigCountry.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuConsigContact
            // 
            this.mnuConsigContact.Name = "mnuConsigContact";
            resources.ApplyResources(this.mnuConsigContact, "mnuConsigContact");
            this.mnuConsigContact.Tag = "To_Contact";
            this.mnuConsigContact.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuClientRef
            // 
            this.mnuClientRef.Name = "mnuClientRef";
            resources.ApplyResources(this.mnuClientRef, "mnuClientRef");
            this.mnuClientRef.Tag = "ClientRef";
            this.mnuClientRef.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuContent
            // 
            this.mnuContent.Name = "mnuContent";
            resources.ApplyResources(this.mnuContent, "mnuContent");
            this.mnuContent.Tag = "Content";
            this.mnuContent.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // mnuCount
            // 
            this.mnuCount.Name = "mnuCount";
            resources.ApplyResources(this.mnuCount, "mnuCount");
            this.mnuCount.Tag = "Count";
            this.mnuCount.Click += new System.EventHandler(this.cmnuVariables_Click);
            // 
            // tmrHelpButtonHighlight
            // 
            this.tmrHelpButtonHighlight.Interval = 1000;
            this.tmrHelpButtonHighlight.Tick += new System.EventHandler(this.tmrHelpButtonHighlight_Tick);
            // 
            // FrmSendEmails
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.splitContainer1);
            this.Name = "FrmSendEmails";
            this.Icon = BRIRODOR.Properties.Resources.BRIRODORIcon;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmSendEmails_FormClosing);
            this.Load += new System.EventHandler(this.FrmSendEmails_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel1.PerformLayout();
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.grpSettings.ResumeLayout(false);
            this.grpSettings.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numPort)).EndInit();
            this.grpBody.ResumeLayout(false);
            this.grpBody.PerformLayout();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvList)).EndInit();
            this.cmnuVariables.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.SplitContainer splitContainer1;
        internal System.Windows.Forms.DataGridView dgvList;
        private System.Windows.Forms.GroupBox grpSettings;
        private System.Windows.Forms.Label lblUser;
        private System.Windows.Forms.Label lblHost;
        private System.Windows.Forms.Label lblPassword;
        private System.Windows.Forms.Label lblSenderAddress;
        private System.Windows.Forms.Label lblSenderName;
        private System.Windows.Forms.Label lblBCC;
        private System.Windows.Forms.Label lblCC;
        private System.Windows.Forms.Label lblPort;
        private System.Windows.Forms.CheckBox chbSSL;
        private System.Windows.Forms.GroupBox grpBody;
        private System.Windows.Forms.Label lblSubject;
        private System.Windows.Forms.TextBox txtHost;
        private System.Windows.Forms.TextBox txtCC;
        private System.Windows.Forms.TextBox txtBCC;
        private System.Windows.Forms.CheckBox chbAuthReq;
        private System.Windows.Forms.TextBox txtPassword;
        private System.Windows.Forms.TextBox txtUser;
        private System.Windows.Forms.TextBox txtSenderAddress;
        private System.Windows.Forms.TextBox txtSenderName;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button btnAddVariable;
        private System.Windows.Forms.Label lblBody;
        private System.Windows.Forms.ContextMenuStrip cmnuVariables;
        private System.Windows.Forms.ToolStripMenuItem mnuPclID;
        private System.Windows.Forms.ToolStripMenuItem mnuPickupDate;
        private System.Windows.Forms.ToolStripMenuItem mnuCOD;
        private System.Windows.Forms.ToolStripMenuItem mnuSender;
        private System.Windows.Forms.ToolStripMenuItem mnuConsig;
        private System.Windows.Forms.ToolStripMenuItem mnuCODSingleAmount;
        private System.Windows.Forms.ToolStripMenuItem mnuPclID_First;
        private System.Windows.Forms.ToolStripMenuItem mnuPclID_List;
        private System.Windows.Forms.ToolStripMenuItem mnuCODDetails;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderName;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderAddress;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderCity;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderZipCode;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderCountry;
        private System.Windows.Forms.ToolStripMenuItem mnuSenderContact;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigName;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigAddress;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigCity;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigZipCode;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigCountry;
        private System.Windows.Forms.ToolStripMenuItem mnuConsigContact;
        private BRIRODOR.Controls.MyRichTextBox rtbBody;
        private BRIRODOR.Controls.MyRichTextBox rtbSubject;
        private System.Windows.Forms.NumericUpDown numPort;
        private System.Windows.Forms.CheckBox chbCustSmtp;
        private System.Windows.Forms.Button btnSaveSettings;
        private System.Windows.Forms.Button btnSendTest;
        private System.Windows.Forms.ComboBox cmbProfiles;
        private System.Windows.Forms.Label lblProfil;
        private System.Windows.Forms.Button btnRename;
        private System.Windows.Forms.Button btnAddProfile;
        private System.Windows.Forms.Button btnRemoveProfile;
        private System.Windows.Forms.ToolTip tt1;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton btnSelect_All;
        private System.Windows.Forms.ToolStripButton btnSelect_Clear;
        private System.Windows.Forms.ToolStripButton btnSelect_FirstX;
        private System.Windows.Forms.ToolStripButton btnSelect_Revert;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton btnRemove;
        private System.Windows.Forms.ToolStripTextBox txtSearch;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripButton btnMaximize;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripButton btnSendEmails;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator4;
        private System.Windows.Forms.ToolStripLabel lblSearch;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator5;
        private System.Windows.Forms.ToolStripButton btnInvalidEmailAddresses;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator6;
        private System.Windows.Forms.Panel pnlSaveSettings;
        private System.Windows.Forms.ToolStripMenuItem mnuContent;
        private System.Windows.Forms.ToolStripMenuItem mnuClientRef;
        private System.Windows.Forms.ToolStripMenuItem mnuCount;
        private System.Windows.Forms.CheckBox chbPOP3;
        private System.Windows.Forms.Panel pnlHelp;
        private System.Windows.Forms.Button btnHelp;
        private System.Windows.Forms.Timer tmrHelpButtonHighlight;
        private System.Windows.Forms.DataGridViewCheckBoxColumn colSel;
        private System.Windows.Forms.DataGridViewImageColumn colPclType;
        private System.Windows.Forms.DataGridViewComboBoxColumn colProfile;
        private System.Windows.Forms.DataGridViewTextBoxColumn colEmail;
        private System.Windows.Forms.DataGridViewTextBoxColumn colParcelNr;
        private System.Windows.Forms.DataGridViewTextBoxColumn colDate;
        private System.Windows.Forms.DataGridViewTextBoxColumn colSender;
        private System.Windows.Forms.DataGridViewTextBoxColumn colConsignee;
        private System.Windows.Forms.DataGridViewTextBoxColumn colZipCode;
        private System.Windows.Forms.DataGridViewTextBoxColumn colCity;
        private System.Windows.Forms.DataGridViewTextBoxColumn colAddress;
        private System.Windows.Forms.DataGridViewTextBoxColumn colCount;
        private System.Windows.Forms.DataGridViewTextBoxColumn colCOD;
        private System.Windows.Forms.DataGridViewTextBoxColumn colCODRef;
        private System.Windows.Forms.DataGridViewTextBoxColumn colClientRef;
        private System.Windows.Forms.DataGridViewTextBoxColumn colInvoicing;
        private System.Windows.Forms.DataGridViewTextBoxColumn colContent;
        private System.Windows.Forms.DataGridViewCheckBoxColumn colEmailIsValid;
        private System.Windows.Forms.DataGridViewCheckBoxColumn colIsPSS;
    }
}
