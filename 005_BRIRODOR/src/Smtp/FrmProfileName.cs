/*
 * A fixed-size modal dialog, built in code, for naming an e-mail profile and optionally binding it
 * to a country and a sender. The constructor fills the sender list from mdlMain.GetClientNrs and
 * keeps OK disabled while the trimmed name is empty. OnLoad fills and preselects the country list.
 * After ShowDialog the caller reads ProfileName, SelCountry and SelSender, which are trimmed, or
 * null when unset.
 */
using System;
using System.Windows.Forms;

namespace BRIRODOR.Smtp
{
    /// <summary>
    /// Name of a new or renamed e-mail profile, and the country and sender it is bound to (none: any).
    /// </summary>
    public class FrmProfileName : Form
    {
        public enum Operation { Add, Rename }

        private readonly TextBox txtName = new TextBox() { Left = 120, Top = 12, Width = 200 };
        private readonly CheckBox chkCountry = new CheckBox() { Text = "For country", Left = 12, Top = 42, Width = 105 };
        private readonly ComboBox cmbCountry = new ComboBox() { Left = 120, Top = 42, Width = 200, DropDownStyle = ComboBoxStyle.DropDownList };
        /// <summary>
        /// This list keeps the default editable style, so a sender that is not in the list can be
        /// typed.
        /// </summary>
        private readonly ComboBox cmbSender = new ComboBox() { Left = 120, Top = 72, Width = 200 };
        private readonly string forCountry;

        public FrmProfileName(Operation operation, string id, string forCountry, string forSender)
        {
            Button btnOK = new Button() { Text = "OK", DialogResult = DialogResult.OK, Left = 164, Top = 108 };
            Button btnCancel = new Button() { Text = "Cancel", DialogResult = DialogResult.Cancel, Left = 245, Top = 108 };
            Controls.AddRange(new Control[] { new Label() { Text = "Profile name", Left = 12, Top = 15, Width = 105 }, txtName, chkCountry, cmbCountry,
                new Label() { Text = "For sender", Left = 12, Top = 75, Width = 105 }, cmbSender, btnOK, btnCancel });
            Text = operation == Operation.Add ? "New profile" : "Rename profile";
            this.forCountry = forCountry;
            foreach (string clientNr in mdlMain.GetClientNrs())
                cmbSender.Items.Add(clientNr);
            cmbSender.Text = forSender;
            txtName.TextChanged += (sender, e) => btnOK.Enabled = ProfileName.Length > 0;
            txtName.Text = id;
            // This is needed when id is null or empty: the text stays empty, so TextChanged does
            // not fire and OK would otherwise stay enabled.
            btnOK.Enabled = ProfileName.Length > 0;
            chkCountry.CheckedChanged += (sender, e) => cmbCountry.Enabled = chkCountry.Checked;
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new System.Drawing.Size(332, 143);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // The country list binds once the form has its binding context.
            Countries.This.FillCmb(cmbCountry, mdlMain.SelLang, true);
            CountryRecord record;
            // The box is checked only when forCountry names a country that Countries knows.
            chkCountry.Checked = Countries.This.GetRecord(forCountry, out record);
            if (record != null)
                cmbCountry.SelectedValue = record;
            // This is set here because setting Checked to its current value raises no
            // CheckedChanged, so the handler would leave the list enabled.
            cmbCountry.Enabled = chkCountry.Checked;
        }

        public string ProfileName => txtName.Text.Trim();

        public string SelCountry => chkCountry.Checked ? (cmbCountry.SelectedValue as CountryRecord)?.CtrCode : null;

        public string SelSender => string.IsNullOrWhiteSpace(cmbSender.Text) ? null : cmbSender.Text.Trim();
    }
}
