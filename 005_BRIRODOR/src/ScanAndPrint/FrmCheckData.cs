/*
 * Loads one DataRow's sender, consignee and parcel fields into validating text boxes, checks them
 * against country, zip, cash-on-delivery and service rules, and writes them back to the row only
 * when every box passes. The constructor gathers the boxes in tab order; Load copies row values
 * into them by FieldID and runs validateAll; OK runs validateAll again and, on success, writes the
 * depot results and box values into the row and closes with DialogResult.OK. validateAll leaves
 * the consignee depot, sorting and driver values in fields that btnOK_Click reads, and fills
 * SvcData for the caller. Hovering over an invalid box shows its message in lblInfo.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Data;
using System.Drawing;
using BRIRODOR.DataTypes;
using BRIRODOR.Services;

namespace BRIRODOR.ScanAndPrint
{
    public partial class FrmCheckData : Form
    {
        /// <summary>
        /// The row is edited in place, so the caller sees accepted changes through DataSource.
        /// </summary>
        private DataRow dataSource;
        /// <summary>
        /// Filled by the constructor; its order decides which invalid box receives focus.
        /// </summary>
        private List<ErrTextBox> errTextBoxes = new List<ErrTextBox>();
        /// <summary>
        /// These three keep the outputs of the last successful consignee zip check and are null
        /// until one succeeds.
        /// </summary>
        private string calcDepo;
        private string calcSortInfo;
        private string calcDriver;

        public DataRow DataSource {
            get { return dataSource; }
        }

        /// <summary>
        /// Set only when the services text validates; it stays null until then.
        /// </summary>
        public List<ServiceData> SvcData { get; private set; }

        public FrmCheckData(DataRow src)
        {
            this.InitializeComponent();

            Rectangle rect = Screen.PrimaryScreen.WorkingArea;
            // Height follows the primary screen's working area, e.g. 1040 pixels high gives a
            // 960-pixel form.
            this.Height = rect.Height - 80;

            this.dataSource = src;

            // Only ErrTextBoxes sitting directly in a GroupBox directly inside pnlFrame are
            // registered; exact type comparison also leaves out subclasses.
            foreach (Control cntrl in this.pnlFrame.Controls) {
                if (cntrl.GetType() == typeof(GroupBox))
                {
                    foreach (Control c in cntrl.Controls) {
                        if (c.GetType() == typeof(ErrTextBox))
                        {
                            ErrTextBox errTxt = (ErrTextBox)c;
                            errTxt.MouseEnter += errTxt_MouseEnter;
                            errTxt.MouseLeave += errTxt_MouseLeave;

                            this.errTextBoxes.Add(errTxt);
                        }
                    }

                }
            }

            // Sort key is group tab index times 100 plus box tab index, e.g. group 2 and box 5
            // give 205; a group with 100 or more tab indexes would interleave with the next group.
            this.errTextBoxes = this.errTextBoxes.OrderBy(p => (p.Parent.TabIndex * 100) + p.TabIndex).ToList();
        }

        void errTxt_MouseLeave(object sender, EventArgs e)
        {
            this.lblInfo.Hide();
        }

        void errTxt_MouseEnter(object sender, EventArgs e)
        {
            ErrTextBox errTxt = (ErrTextBox)sender;
            // Valid boxes show no hint.
            if (!errTxt.IsValid) {
                this.lblInfo.Text = errTxt.DisplayErrorMessage;
                this.alignLblInfo(errTxt);

                this.lblInfo.Show();
            }
        }

        private void alignLblInfo(ErrTextBox errTxt) 
        {
            // Adds the tops of box, group and panel to get a form-relative position, which holds
            // because the constructor only registers boxes exactly two levels deep.
            int posY = errTxt.Top + errTxt.Parent.Top + errTxt.Parent.Parent.Top;

            // Keeps the hint 15 pixels above the OK button, e.g. button top 600 and label height
            // 40 cap posY at 545; the lower bound of 15 is applied last, so it wins on a very
            // short form.
            if (posY > (this.btnOK.Top - this.lblInfo.Height - 15)) {
                posY = this.btnOK.Top - this.lblInfo.Height - 15;
            }

            if (posY < 15)
            {
                posY = 15;
            }

            this.lblInfo.Top = posY;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            if (this.validateAll())
            {
                this.dataSource["DEPO"] = this.calcDepo;
                this.dataSource["SORTINGINFO"] = this.calcSortInfo;
                this.dataSource["DRIVER"] = this.calcDriver;
                foreach (ErrTextBox errTxt in this.errTextBoxes)
                {                    
                    // Each box has its own FieldID and writes that column; a FieldID the row
                    // lacks is skipped.
                    if (this.dataSource.Table.Columns.Contains(errTxt.FieldID))
                    {
                        this.dataSource[errTxt.FieldID] = errTxt.Value;
                    }                    
                }

                // Setting DialogResult before Close lets a ShowDialog caller receive OK.
                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        private bool validateAll()
        {
            // Clears earlier errors so a rerun shows only the current ones.
            this.epGeneral.Clear();
            
            foreach (ErrTextBox cr in this.errTextBoxes) {
                // Per-box rules run first; each cross-field check below runs only for boxes that
                // passed them.
                cr.Validate();
            }

            if (this.txtClientNr.IsValid) {
                // Replaces the visible text with a 9-digit form, e.g. "12345" becomes "000012345".
                this.txtClientNr.Text = this.txtClientNr.Text.PadLeft(9, '0');
                if (!CheckData.CheckClientNr(this.txtClientNr.Text)) {
                    this.txtClientNr.SetError(mdlMain.GetMsg("WrongOrMissingClientNr"));
                }
            }

            CountryRecord recSender = null;
            if (this.txtSCountry.IsValid) {
                if (!Countries.This.GetRecord(this.txtSCountry.Text, out recSender)) {
                    this.txtSCountry.SetError(mdlMain.GetMsg("UnknownCountry"));
                }
                else {
                    // The typed country is replaced by its full name in the selected language, so
                    // GetRecord must resolve that name on the next run.
                    this.txtSCountry.Text = recSender.GetFullName(mdlMain.SelLang);

                    if (this.txtSZipCode.IsValid) { 
                        string depo;
                        string sortInfo;
                        string driver;
                        // Only the success flag is used here; the sender's depot outputs are
                        // dropped.
                        bool result = CheckData.CheckZipCode(recSender.CtrCode, this.txtSZipCode.Text, this.txtSAddress.Text, this.txtSHouseNumber.Text, out depo, out sortInfo, out driver);
                        if (!result) {
                            this.txtSZipCode.SetError(mdlMain.GetMsg("WrongZip"));
                        }
                    }                 
                }               
            }

            CountryRecord recConsignee = null; 
            if (this.txtCCountry.IsValid)
            {
                if (!Countries.This.GetRecord(this.txtCCountry.Text, out recConsignee))
                {
                    this.txtCCountry.SetError(mdlMain.GetMsg("UnknownCountry"));
                }
                else {
                    this.txtCCountry.Text = recConsignee.GetFullName(mdlMain.SelLang);

                    if (this.txtCZipCode.IsValid) {
                        string depo;
                        string sortInfo;
                        string driver;
                        bool result = CheckData.CheckZipCode(recConsignee.CtrCode, this.txtCZipCode.Text, this.txtCAddress.Text, this.txtCHouseNumber.Text, out depo, out sortInfo, out driver);
                        if (!result)
                        {
                            this.txtCZipCode.SetError(mdlMain.GetMsg("WrongZip"));
                        }
                        else { 
                            // Calculate depot
                            this.calcDepo = depo;
                            // These depot values go into the caller's row only when OK is
                            // accepted.
                            this.calcSortInfo = sortInfo; 
                            this.calcDriver = driver;
                        }
                    }


                    // The cash-on-delivery check needs the resolved consignee country, so it is
                    // nested here.
                    if (this.txtCODAmount.IsValid) { 
                        string curr = null;
                        CheckData.CODErrorType error;
                        bool result = CheckData.CheckCOD(recConsignee.CtrCode, this.txtCODAmount.Text, out curr, out error);

                        if (!result) {
                            switch (error) { 
                                case CheckData.CODErrorType.CODNotNumber:
                                    this.txtCODAmount.SetError(mdlMain.GetMsg("OnlyNumber"));
                                break;
                                case CheckData.CODErrorType.NotAvailable:
                                    this.txtCODAmount.SetError(mdlMain.GetMsg("NoCODAllowed"));
                                break;
                                case CheckData.CODErrorType.OverMax:
                                    // The maximum is looked up by the country text, which by now
                                    // holds the full name.
                                    this.txtCODAmount.SetError(mdlMain.GetMsg("MaxCod").Replace("#MaxValue#", ServicesUtil.Instance.GetCODRecord(this.txtCCountry.Text).Max.ToString()));
                                break;
                                case CheckData.CODErrorType.WrongRounding:
                                    this.txtCODAmount.SetError(mdlMain.GetMsg("RoundCodError"));
                                break;
                            }
                        }

                        // The currency label is updated whenever CheckCOD returns one, even when
                        // the amount fails.
                        if (curr != null) {
                            this.lblCurr.Text = curr;
                        }
                    }
                }
            }
                        
            // The contact is passed by ref, so the validator may change it; it is written back
            // only when validation succeeds.
            object cnsContact = this.txtCContact.Text;
            List<ServiceData> svcData;
            CheckServices.ServiceErrorType errorType;
            string errorMsg;
            // Runs even when a country failed, in which case recSender or recConsignee is null;
            // client number, phone and email come from the row, not from the boxes.
            if (!CheckServices.Validate(this.txtServices.Text, recSender, recConsignee, this.txtCZipCode.Text, this.dataSource["CLIENTNR"], ref cnsContact, this.dataSource["TO_PHONE"], this.dataSource["TO_EMAIL"], out svcData, out errorType, out errorMsg))
            {
                string sError = null;
                switch(errorType)
                {
                    case CheckServices.ServiceErrorType.ParseError:
                    sError = mdlMain.GetMsg("ServParamSyntaxError") + " " + txtServices.Text;
                    break;
                    case CheckServices.ServiceErrorType.UnknownService:
                    case CheckServices.ServiceErrorType.NotImportableService:
                    sError = mdlMain.GetMsg("ServParamNameError") + " " + errorMsg;
                    break;
                    case CheckServices.ServiceErrorType.NotCompatibleServices:
                    sError = mdlMain.GetMsg("ServParamMatrixError") + " " + errorMsg;
                    break;
                    case CheckServices.ServiceErrorType.InvalidInArea:
                    sError = mdlMain.GetMsg("ServParamZoneError") + " " + errorMsg;
                    break;
                    case CheckServices.ServiceErrorType.ParamsError:
                    sError = errorMsg;
                    break;
                }
                this.txtServices.SetError(sError);                
            }
            else {
                SvcData = svcData;
                this.txtCContact.Text = cnsContact.ToString();
            }

            // The first invalid box in tab order gets focus, and the method reports success only
            // when no box is invalid.
            ErrTextBox fctrl = this.errTextBoxes.FirstOrDefault(p => !p.IsValid);
            if (fctrl != null) {
                fctrl.Focus();
            }

            return fctrl == null;
        }
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // No DialogResult is set here; the designer gives this button DialogResult.Cancel.
            this.Close();
        }

        private void FrmCheckData_Load(object sender, EventArgs e)
        {
            foreach (ErrTextBox errTxt in this.errTextBoxes)
            {
                // A box whose FieldID has no column keeps its empty designer value.
                if (this.dataSource.Table.Columns.Contains(errTxt.FieldID))
                {
                    errTxt.Value = this.dataSource[errTxt.FieldID];
                }                
            }

            // The form is shown before validating so that focusing the first invalid box takes
            // effect.
            this.Show();
            this.validateAll();
        }
    }
}
