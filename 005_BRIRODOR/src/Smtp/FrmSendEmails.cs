/*
 * Drives a form that edits SMTP profiles and sends e-mails for printed parcels that still wait for
 * one. On load, the form binds the stored profiles to the settings editors and the grid's profile
 * column, reads the waiting parcels from the database into a filterable list, and gives each row a
 * default profile. Edits to a profile only show a red "save" panel until the user saves. Sending
 * passes the checked rows that have a valid address to Send.SendEmails. The parcels that went out
 * are then dropped from the list and stamped as sent in the database.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.Odbc;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.Controls;
using BRIRODOR.Utility;

namespace BRIRODOR.Smtp
{
    public partial class FrmSendEmails : Form
    {
        /// <summary>
        /// The subject or body box that last got focus; a variable from the menu is inserted here,
        /// falling back to the body when neither box has been entered yet.
        /// </summary>
        private RichTextBox rtbLastActive;
        /// <summary>
        /// Caret position saved when a subject or body box loses focus, since opening the menu
        /// moves focus away; both boxes share it, so it belongs to whichever box was left last.
        /// </summary>
        private int lastActiveRtbPos;
        private bool _settingsAreVisible = true;
        private string helpFile;
        private List<AppSettings.SmtpSettings_Type> settings;
        private BindingSource settingsBS;
        private BindingSource colSettingsBS;
        private string searchInitText = mdlMain.GetMsg("SearchInitText");
        private string errEmailMsg = mdlMain.GetMsg("WrongEmailAddress");
        /// <summary>
        /// Selects parcels marked for e-mail that are printed, not deleted and not yet stamped as
        /// sent. isPSS is non-null when the parcel has a service row with id 2 or 3.
        /// </summary>
        private const string GETDATASQL = "SELECT p.firstpnr, p.parcelnr, substring(imported,1,10) AS imported1, p.from_name, p.from_country, p.to_name, p.to_zip, p.to_city, p.to_address, p.to_housenumber, p.to_housenumberinfo, p.to_country, p.pcount, p.cod, p.curr, p.codref, p.clientref, pnrange1.ClName, p.info, p.email, p.from_email, sqlpss.parcelnr AS isPSS, p.clientnr FROM (parcels AS p LEFT JOIN (SELECT clientnr, min(clientname) AS clname FROM pnrange group by clientnr) AS pnrange1 ON p.clientnr=pnrange1.clientnr) LEFT JOIN (select parcelnr from services where serviceid=2 OR serviceid=3) AS sqlpss on p.parcelnr=sqlpss.parcelnr WHERE (emailsent is null OR emailsent='') and sendemail=1 and NOT printed is null AND printed<>'' AND (deleted is null OR deleted='')";
        private BindingSource itemsBS;
        private FilteredBindingList<DgvItem> items;
        /// <summary>
        /// Stays false until Load finishes, so the binding and data setup neither writes cell edits
        /// to the database nor shows the save warning.
        /// </summary>
        private bool initDone = false;
        /// <summary>
        /// Prefix that setFilter puts on the binding source's filter string when the
        /// invalid-address toggle is checked.
        /// </summary>
        public const string InvalidEmailTag = "#InvalidEmail#";
        private string pickupTT = mdlMain.GetMsg("Pickup");
        private string deliveryTT = mdlMain.GetMsg("Delivery");

        public FrmSendEmails()
        {
            InitializeComponent();
            // Only the designer's columns are shown; they map to item properties through their
            // DataPropertyName.
            dgvList.AutoGenerateColumns = false;
        }

        private void btnAddVariable_Click(object sender, EventArgs e)
        {
            cmnuVariables.Show(Cursor.Position);
        }

        /// <summary>
        /// Inserts the clicked item's Tag wrapped in hashes, e.g. "ParcelNr" becomes "#ParcelNr#",
        /// at the saved caret position. This is the same pattern the boxes highlight.
        /// </summary>
        private void cmnuVariables_Click(object sender, EventArgs e)
        {
            if (rtbLastActive == null)
            {
                rtbLastActive = rtbBody;
            }
            rtbLastActive.Focus();
            rtbLastActive.SelectionStart = lastActiveRtbPos;
            rtbLastActive.SelectionLength = 0;
            rtbLastActive.SelectedText = string.Format("#{0}#", ((ToolStripMenuItem)sender).Tag);
        }

        private void rtbSubject_Enter(object sender, EventArgs e)
        {
            rtbLastActive = rtbSubject;
        }

        private void rtbBody_Enter(object sender, EventArgs e)
        {
            rtbLastActive = rtbBody;
        }

        private void chbAuthReq_CheckedChanged(object sender, EventArgs e)
        {
            // The user and password boxes are editable only while authentication is required.
            txtUser.Enabled = txtPassword.Enabled = chbAuthReq.Checked;
        }

        /// <summary>
        /// The order matters: the profiles must be bound and the items loaded before
        /// setDefaultProfiles can match one against the other, and initDone is set last.
        /// </summary>
        private void FrmSendEmails_Load(object sender, EventArgs e)
        {

            if (AppSettings.This.SendEmails == null || AppSettings.This.SendEmails.SmtpSettings == null || AppSettings.This.SendEmails.SmtpSettings.Count == 0)
            {
                // With no stored profiles at all, the defaults are loaded first, so the code below
                // always has a non-empty list.
                AppSettings.This.LoadDefaultSmtpSettings();
            }
            settingsAreVisible = AppSettings.This.SendEmails.SettingsVisible;
            setDefaultSearchText(true);
            setSettingsBS();
            loadData();
            setDefaultProfiles();
            loadHelpButton();
            initDone = true;
        }

        private void loadHelpButton()
        {
            // The help PDF is chosen by the selected language; without that file the button stays
            // hidden.
            helpFile = Path.Combine(Application.StartupPath, string.Format("EmailHelp_{0}.pdf", mdlMain.SelLang));
            btnHelp.Visible = File.Exists(helpFile);
            // The red panel keeps blinking until the help button has been clicked once, which
            // btnHelp_Click records.
            tmrHelpButtonHighlight.Enabled = btnHelp.Visible && !AppSettings.This.WasDoneOnce("FrmSendEmails_HelpButton_Clicked");
        }

        private void setSettingsBS()
        {
            // The profiles are copied into a list of their own; it only goes back to AppSettings
            // when btnSaveSettings_Click runs.
            settings = AppSettings.This.SendEmails.SmtpSettings.Select(s => s.This).ToList();
            // The combo and the editors share this binding source, so the editors always show the
            // profile selected in the combo.
            settingsBS = new BindingSource(settings, null);
            cmbProfiles.DataSource = settingsBS;
            cmbProfiles.DisplayMember = "ID";
            // With "This" as the value member, SelectedValue is the profile object itself.
            cmbProfiles.ValueMember = "This";
            // The grid column gets a second binding source over the same list, so picking a
            // profile in a grid cell does not move the combo's current profile. Its value member
            // is the ID, so a cell holds the profile's ID string.
            colSettingsBS = new BindingSource(settings, null);
            colProfile.DataSource = colSettingsBS;
            colProfile.DisplayMember = "ID";
            colProfile.ValueMember = "ID";
            txtHost.AddDefaultBinding(settingsBS, "Host");
            numPort.AddDefaultBinding(settingsBS, "Port");
            chbSSL.AddDefaultBinding(settingsBS, "SSLReq");
            chbCustSmtp.AddDefaultBinding(settingsBS, "CustomSMTP");
            chbAuthReq.AddDefaultBinding(settingsBS, "AuthReq");
            txtUser.AddDefaultBinding(settingsBS, "UserName");
            txtPassword.AddDefaultBinding(settingsBS, "Password");
            chbPOP3.AddDefaultBinding(settingsBS, "POP3Auth.Enabled");
            txtSenderName.AddDefaultBinding(settingsBS, "Sender_Name");
            txtSenderAddress.AddDefaultBinding(settingsBS, "Sender_Address");
            txtCC.AddDefaultBinding(settingsBS, "CC");
            txtBCC.AddDefaultBinding(settingsBS, "BCC");
            rtbSubject.AddDefaultBinding(settingsBS, "Subject");
            rtbBody.AddDefaultBinding(settingsBS, "Body");
            // Every later property change on a profile shows the save warning.
            settings.ForEach(i => { i.PropertyChanged += settings_PropertyChanged; });
        }

        private void settings_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            showSaveWarning();
        }

        private void loadData()
        {
            // Wraps all loaded items; grid filtering goes through itemsBS.Filter, while the Select
            // buttons work on SrcItems directly.
            items = new FilteredBindingList<DgvItem>() { SrcItems = GetItems() };
            itemsBS = new BindingSource(items, null);
            dgvList.DataSource = itemsBS;
        }

        /// <summary>
        /// The printed parcels that wait for their e-mail, one item per firstpnr.
        /// </summary>
        public static List<DgvItem> GetItems()
        {
            using (DataTable Dt = mdlMain.GetDBData(GETDATASQL))
            {
                if (Dt != null)
                {
                    // Rows are grouped by firstpnr. Shipment-level fields come from the group's
                    // first row, and each row of the group becomes one entry in Pcls with its own
                    // COD data. For example, three rows sharing firstpnr 123 give one item with
                    // three parcels. Countries are cut to their first two characters. The address
                    // is the street, house number and info joined by spaces and trimmed.
                    return Dt.AsEnumerable().GroupBy(r => Convert.ToInt64(r["firstpnr"])).Select(r => new DgvItem()
                    {
                        FirstPclID = r.Key,
                        Imported = Convert.ToString(r.First()["imported1"]),
                        SenderName = Convert.ToString(r.First()["from_name"]),
                        SenderCountry = Convert.ToString(r.First()["from_country"]).Substring(0, 2),
                        ConsigName = Convert.ToString(r.First()["to_name"]),
                        ConsigAddress = string.Format("{0} {1} {2}", r.First()["to_address"], r.First()["to_housenumber"], r.First()["to_housenumberinfo"]).Trim(),
                        ConsigCity = Convert.ToString(r.First()["to_city"]),
                        ConsigZipcode = Convert.ToString(r.First()["to_zip"]),
                        ConsigCountry = Convert.ToString(r.First()["to_country"]).Substring(0, 2),
                        Email = Convert.ToString(r.First()[r.First()["ispss"] == DBNull.Value ? "email" : "from_email"]),
                        Pcs = Convert.ToInt32(r.First()["pcount"]),
                        ClientRef = Convert.ToString(r.First()["clientref"]),
                        Invoicing = Convert.ToString(r.First()["clname"]),
                        ClientNr = Convert.ToString(r.First()["clientnr"]),
                        Content = Convert.ToString(r.First()["info"]),
                        IsPSS = !(r.First()["ispss"] == DBNull.Value),
                        Pcls = r.Select(pcl => new DgvItem_OnePcl()
                        {
                            PclID = Convert.ToInt64(pcl["parcelnr"]),
                            CODAmount = Convert.ToDecimal(pcl["cod"]),
                            Curr = Convert.ToString(pcl["curr"]),
                            CODRef = Convert.ToString(pcl["codref"])
                        }).ToList()
                    }).ToList();
                }
            }
            // When the query returns no table, an empty list comes back, so callers can always
            // enumerate the result.
            return new List<DgvItem>();
        }

        private void setDefaultProfiles()
        {
            var deliverS = settings.FirstOrDefault(i => i.ID == "Delivery");
            var pickupS = settings.FirstOrDefault(i => i.ID == "Pickup");
            items.SrcItems.ForEach(i =>
            {
                i.Profiles = settings;
                // Only profiles limited by country or sender take part. Profiles limited by both
                // rank before those limited by one, with ties taken by ID, and the first whose
                // limits all match wins. For example, with A limited to country DE and B limited
                // to DE and sender 42, an item from DE with client 42 gets B, while one with
                // client 7 gets A.
                var profile = settings
                    .Where(s => s.ForCountry != null || s.ForSender != null)
                    .OrderByDescending(s => s.ForCountry != null && s.ForSender != null ? 2 : 1)
                    .ThenBy(s => s.ID)
                    .FirstOrDefault(s => (s.ForCountry == null || s.ForCountry == i.EmailCountry) && (s.ForSender == null || s.ForSender == i.ClientNr));
                if (profile != null)
                {
                    i.Profile = profile;
                }
                else
                {
                    // If no limited profile matches, pickup (PSS) items get the "Pickup" profile
                    // and all others get "Delivery"; either is null if no profile has that ID.
                    i.Profile = i.IsPSS ? pickupS : deliverS;
                }
            });
        }

        private void btnRename_Click(object sender, EventArgs e)
        {
            var profile = (AppSettings.SmtpSettings_Type) cmbProfiles.SelectedItem;

            using (FrmProfileName frmP = new FrmProfileName(FrmProfileName.Operation.Rename, profile.ID, profile.ForCountry, profile.ForSender))
            {
                if (frmP.ShowDialog(this) == DialogResult.OK)
                {
                    // The profile is looked up by its current ID before the new name is written.
                    var curr = settings.First(i => i.ID == profile.ID);
                    curr.ID = frmP.ProfileName;
                    curr.ForCountry = frmP.SelCountry;
                    curr.ForSender = frmP.SelSender;
                    // Both binding sources are reset, so the combo and the grid's profile column
                    // show the new name.
                    refreshComboItems();
                    showSaveWarning();
                }
            }
        }

        private void btnAddProfile_Click(object sender, EventArgs e)
        {
            using (FrmProfileName frmP = new FrmProfileName(FrmProfileName.Operation.Add, "", null, null))
            {
                if (frmP.ShowDialog(this) == DialogResult.OK)
                {
                    var profile = new AppSettings.SmtpSettings_Type() { ID = frmP.ProfileName, ForCountry = frmP.SelCountry, ForSender = frmP.SelSender };
                    // A new profile is hooked to the change handler in the same way as those bound
                    // in setSettingsBS.
                    profile.PropertyChanged += settings_PropertyChanged;
                    settings.Add(profile);
                    refreshComboItems();
                    cmbProfiles.SelectedItem = profile;
                    showSaveWarning();
                }
            }
        }

        private void btnRemoveProfile_Click(object sender, EventArgs e)
        {
            if (cmbProfiles.SelectedItem == null)
            {
                return;
            }
            // At least one profile must remain.
            if (cmbProfiles.Items.Count == 1)
            {
                MessageBox.Show(mdlMain.GetMsg("CannotDeleteLastSettings"), mdlMain.GetMsg("WarningTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            var profile = (AppSettings.SmtpSettings_Type)cmbProfiles.SelectedItem;
            if (MessageBox.Show(mdlMain.GetMsg("DeleteSettings") + " " + profile.ToString(), mdlMain.GetMsg("DeleteConf"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes)
            {
                // Removing through settingsBS also removes the profile from the shared settings
                // list, which colSettingsBS then picks up on reset.
                settingsBS.Remove(profile);
                refreshComboItems();
                showSaveWarning();
            }
        }

        private void refreshComboItems()
        {
            settingsBS.ResetBindings(false);
            colSettingsBS.ResetBindings(false);
        }

        private void btnSaveSettings_Click(object sender, EventArgs e)
        {
            // Only here does the edited list replace the stored profiles before they are written
            // out.
            AppSettings.This.SendEmails.SmtpSettings = settings;
            AppSettings.This.SaveSettings();
            pnlSaveSettings.Hide();
        }

        private void showSaveWarning()
        {
            // Binding setup raises PropertyChanged too; the initDone check keeps the warning from
            // showing during Load.
            if (initDone)
            {
                pnlSaveSettings.Show();
            }
        }

        private void btnSendTest_Click(object sender, EventArgs e)
        {
            Send.Test((AppSettings.SmtpSettings_Type)cmbProfiles.SelectedItem);
        }

        private bool settingsAreVisible
        {
            get
            {
                return _settingsAreVisible;
            }
            set
            {
                // Hiding the settings collapses the left panel, so the grid fills the form; the
                // button's icon and tooltip switch to match.
                splitContainer1.Panel1Collapsed = !value;
                btnMaximize.Image = value ? BRIRODOR.Properties.Resources.Maximize : BRIRODOR.Properties.Resources.Minimize;
                btnMaximize.ToolTipText = value ? "Maximize" : "Minimize";
                _settingsAreVisible = value;
            }
        }

        private void FrmSendEmails_FormClosing(object sender, FormClosingEventArgs e)
        {
            AppSettings.This.SendEmails.SettingsVisible = settingsAreVisible;
            // Handlers are removed from the stored profiles before SaveSettings runs.
            AppSettings.This.SendEmails.SmtpSettings.ForEach(i => { i.PropertyChanged -= settings_PropertyChanged; });
            AppSettings.This.SaveSettings();
        }

        private void btnMaximize_Click(object sender, EventArgs e)
        {
            settingsAreVisible = !settingsAreVisible;
        }

        private void btnSelect_All_Click(object sender, EventArgs e)
        {
            // Ends any open cell edit first, so a pending checkbox edit is not written over the
            // bulk change. ResetBindings then redraws values changed directly on the items.
            dgvList.EndEdit();
            items.SrcItems.ForEach(i => { i.Checked = true; });
            itemsBS.ResetBindings(true);
        }

        private void btnSelect_Clear_Click(object sender, EventArgs e)
        {
            dgvList.EndEdit();
            items.SrcItems.ForEach(i => { i.Checked = false; });
            itemsBS.ResetBindings(true);
        }

        private void btnSelect_FirstX_Click(object sender, EventArgs e)
        {
            int cnt = 0;
            using (FrmInputVal frmIV = new FrmInputVal(mdlMain.GetMsg("HowMuchLabelSelect")))
            {
                if (frmIV.ShowDialog(this) == DialogResult.OK)
                {
                    // Cancel or text that is not a number gives 0, which returns at once. A
                    // negative count makes the loop run zero times.
                    cnt = tryParseInt(frmIV.Value);
                }
            }
            if (cnt == 0)
            {
                return;
            }
            // Capped at the number of visible rows, so the loop never indexes past the grid.
            if (cnt > dgvList.Rows.Count)
            {
                cnt = dgvList.Rows.Count;
            }
            for (int i = 0; i < cnt; i++)
            {
                // Column 0 is the selection checkbox, and rows are taken in display order, so the
                // current filter and sort decide which items get checked.
                dgvList[0, i].Value = true;
            }
        }

        private int tryParseInt(string value)
        {
            int val;
            if (!int.TryParse(value, out val))
            {
                return 0;
            }
            return val;
        }

        private void btnSelect_Revert_Click(object sender, EventArgs e)
        {
            dgvList.EndEdit();
            items.SrcItems.ForEach(i => { i.Checked = !i.Checked; });
            itemsBS.ResetBindings(true);
        }

        private void txtSearch_TextChanged(object sender, EventArgs e)
        {
            setFilter();
        }

        private void btnInvalidEmailAddresses_Click(object sender, EventArgs e)
        {
            setFilter();
        }

        private void setFilter()
        {
            if (itemsBS != null)
            {
                // Combines the optional invalid-address tag with the search text, ignoring the
                // placeholder. For example, with the toggle on and "Berlin" typed, the filter is
                // "#InvalidEmail#Berlin".
                itemsBS.Filter = (btnInvalidEmailAddresses.Checked ? InvalidEmailTag : "") + (txtSearch.Text != searchInitText ? txtSearch.Text : "");
            }
        }

        /// <summary>
        /// true shows the grey italic placeholder when the box is empty; false clears the
        /// placeholder so the user types into an empty box.
        /// </summary>
        private void setDefaultSearchText(bool setDefault)
        {
            if (setDefault)
            {
                if (txtSearch.Text.Length == 0)
                {
                    txtSearch.Text = searchInitText;
                    txtSearch.Font = new Font(txtSearch.Font, FontStyle.Italic);
                    txtSearch.ForeColor = Color.LightGray;
                }
            }
            else
            {
                if (txtSearch.Text == searchInitText)
                {
                    txtSearch.Text = "";
                    txtSearch.ForeColor = Color.Black;
                    txtSearch.Font = new Font(txtSearch.Font, FontStyle.Regular);
                }
            }
        }

        private void txtSearch_Enter(object sender, EventArgs e)
        {
            setDefaultSearchText(false);
        }

        private void txtSearch_Leave(object sender, EventArgs e)
        {
            setDefaultSearchText(true);
        }

        private void dgvList_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (!initDone || e.RowIndex == -1)
            {
                return;
            }
            // Column 3 is the e-mail column. An edit is written back to from_email for pickup
            // items and to email otherwise, for all rows sharing the first parcel number held in
            // column 4.
            if (e.ColumnIndex == 3)
            {
                mdlMain.ExecOnDB(string.Format("UPDATE parcels SET {0}email={1} WHERE firstpnr='{2}'", (bool)dgvList[colIsPSS.Index, e.RowIndex].Value ? "from_" : "", mdlMain.PrepareCharField(dgvList[e.ColumnIndex, e.RowIndex].Value, 255), mdlMain.ParcelNrFormat(dgvList[4, e.RowIndex].Value.ToString())));
            }
        }

        private void dgvList_CellErrorTextNeeded(object sender, DataGridViewCellErrorTextNeededEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return;
            }
            if (e.ColumnIndex == 3)
            {
                // Null addresses get no error mark; a non-null value that fails IsValidEmail shows
                // the localized message.
                if (dgvList[e.ColumnIndex, e.RowIndex].Value != null && !BRIRODOR.Utility.Common.IsValidEmail(dgvList[e.ColumnIndex, e.RowIndex].Value.ToString()))
                {
                    e.ErrorText = errEmailMsg;
                }
                else
                {
                    e.ErrorText = string.Empty;
                }
            }
        }

        private void btnRemove_Click(object sender, EventArgs e)
        {
            dgvList.EndEdit();
            // This query runs again on each use below. ToList takes a snapshot before removing, so
            // the list is not changed while it is being enumerated.
            var selItems = items.Where(i => i.Checked);
            if (selItems.Count() == 0)
            {
                return;
            }

            if (MessageBox.Show(string.Format(mdlMain.GetMsg("EmailDelete"), selItems.Count()), mdlMain.GetMsg("WarningTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.No)
            {
                return;
            }

            // Every parcel of every checked item is quoted in parcel-number format for the IN
            // list.
            var plcs = selItems.SelectMany(i => i.Pcls).Select(i => string.Format("'{0}'", mdlMain.ParcelNrFormat(i.PclID.ToString()))).ToArray();
            // Items leave the grid only when the update changed at least one row.
            if (mdlMain.ExecOnDB(string.Format("UPDATE parcels SET sendemail=0 WHERE parcelnr in ({0})", string.Join(",", plcs))) > 0)
            {
                selItems.ToList().ForEach(i =>
                {
                    items.Remove(i);
                });
                itemsBS.ResetBindings(true);
            }
        }

        private void dgvList_CellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
        {
            if (e.RowIndex != -1 && e.ColumnIndex == 1)
            {
                // Column 1 is the image column. Because the grid is in virtual mode, its icon is
                // supplied here from the row's PSS flag.
                e.Value = (bool)dgvList[colIsPSS.Index, e.RowIndex].Value ? Properties.Resources.pickup : Properties.Resources.deliver;
            }
        }

        private void dgvList_CellToolTipTextNeeded(object sender, DataGridViewCellToolTipTextNeededEventArgs e)
        {
            if (e.RowIndex != -1 && e.ColumnIndex == 1)
            {
                e.ToolTipText = (bool)dgvList[colIsPSS.Index, e.RowIndex].Value ? pickupTT : deliveryTT;
            }
        }

        private void chbPOP3_Click(object sender, EventArgs e)
        {
            if (cmbProfiles.SelectedItem == null)
            {
                return;
            }
            // This local shadows the settings field and holds only the selected profile's POP3
            // options.
            var settings = ((AppSettings.SmtpSettings_Type)cmbProfiles.SelectedItem).POP3Auth;
            if (chbPOP3.Checked)
            {
                using (FrmPOP3Auth frmPOP3 = new FrmPOP3Auth(settings))
                {
                    if (frmPOP3.ShowDialog(this) == DialogResult.OK)
                    {
                        settings = frmPOP3.Settings;
                        settings.Enabled = true;
                    }
                    else
                    {
                        // Cancelling the dialog puts the checkbox back to the profile's previous
                        // state.
                        chbPOP3.Checked = settings.Enabled;
                    }
                }
            }
            else
            {
                settings.Enabled = false;
            }
            ((AppSettings.SmtpSettings_Type)cmbProfiles.SelectedItem).POP3Auth = settings;
            showSaveWarning();
        }

        private void rtbs_Leave(object sender, EventArgs e)
        {
            // Saves the caret for cmnuVariables_Click, because clicking the button and menu takes
            // focus from the box.
            lastActiveRtbPos = ((RichTextBox)sender).SelectionStart;
        }

        private void btnSendEmails_Click(object sender, EventArgs e)
        {
            dgvList.EndEdit();

            // Only checked rows with a valid address count; the confirmation shows this number.
            var sending = items.Where(i => i.Checked && i.EmailIsValid).ToList();
            if (items.Count() == 0)
            {
                return;
            }
            if (MessageBox.Show(mdlMain.GetMsg("RealySendEmail").Replace("#Count#", sending.Count().ToString()), mdlMain.GetMsg("WarningTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
            {
                return;
            }

            Cursor = Cursors.WaitCursor;

            List<long> newFirstPcls;
            string errorLog;
            // Send.SendEmails returns the first parcel numbers that were sent. Only those are
            // removed from the grid and stamped, so failed items stay listed.
            Send.SendEmails(items.Where(i => i.Checked && i.EmailIsValid).ToList(), out newFirstPcls, out errorLog);
            newFirstPcls.ForEach(i =>
            {
                items.Remove(items.First(i1 => i1.FirstPclID == i));
            });

            setEmailSentFlag(newFirstPcls);

            Cursor = Cursors.Default;
            if (errorLog.Length > 0)
            {
                // Long error logs are cut to 1000 characters plus "..." before they are shown.
                if (errorLog.Length>1000)
                {
                    errorLog = errorLog.Substring(0, 1000) + "...";
                }
                MessageBox.Show(mdlMain.GetMsg("EmailErrorLog") + "\r\n" + errorLog, mdlMain.GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            else
            {
                MessageBox.Show(mdlMain.GetMsg("EmailSent"), mdlMain.GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        public static void setEmailSentFlag(List<long> firstPcls)
        {
            var gIndex = 0;
            // The numbers are batched 100 per statement, e.g. 250 numbers give groups 0, 1 and 2
            // with 100, 100 and 50 entries. Each is padded to 11 digits, so 123 becomes
            // '00000000123'. Every batch gets the current time as its emailsent stamp.
            firstPcls.GroupBy(item => (int)(gIndex++ / 100d)).Select(i => i.Select(ii => string.Format("'{0:00000000000}'", ii)).ToArray()).ToList().ForEach(g =>
            {
                mdlMain.ExecOnDB(string.Format("UPDATE parcels SET emailsent='{0:yyyy.MM.dd-HH:mm:ss}' WHERE firstpnr IN ({1})", DateTime.Now, string.Join(",", g)));
            });
        }

        /// <summary>
        /// Handling this event, even with an empty body, stops the grid from showing its default
        /// error dialog.
        /// </summary>
        private void dgvList_DataError(object sender, DataGridViewDataErrorEventArgs e)
        {
        }

        private void cmbProfiles_SelectedValueChanged(object sender, EventArgs e)
        {
            // The profiles whose value reads "Delivery" or "Pickup" cannot be renamed or removed,
            // since setDefaultProfiles falls back on those IDs.
            btnRemoveProfile.Enabled = btnRename.Enabled = cmbProfiles.SelectedValue.ToString() != "Delivery" && cmbProfiles.SelectedValue.ToString() != "Pickup";
        }

        private void btnHelp_Click(object sender, EventArgs e)
        {
            // Recording the click stops loadHelpButton from starting the blinking on later
            // openings.
            AppSettings.This.MakeItDoneOnce("FrmSendEmails_HelpButton_Clicked");
            tmrHelpButtonHighlight.Stop();
            pnlHelp.Hide();
            // Opens the PDF with the application the system links to the file.
            System.Diagnostics.Process.Start(helpFile);
        }

        private void tmrHelpButtonHighlight_Tick(object sender, EventArgs e)
        {
            // Toggles the red panel each timer interval, which makes the help button blink.
            pnlHelp.Visible = !pnlHelp.Visible;
        }

        private void txtSearch_Click(object sender, EventArgs e)
        {

        }
    }
}
