/*
 * Dialog for picking a drop-off point in one country and entering the recipient's name, phone and
 * email. The constructor loads the country's points from DropoffPoints, keeps only COD handlers
 * when hasCOD is set, wraps each one in a DGVItem and binds them to the grid through a
 * FilteredBindingList and a BindingSource. Search text and the two type check boxes are combined
 * by setBSFilter into one filter string, whose format DGVItem.IsMatch parses. Moving the current
 * row looks the DropoffPoint up again by ID into Selected. OK or a double-click validates the
 * contact fields before closing with DialogResult.OK.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.Services;

namespace BRIRODOR.DropOff
{
    public partial class FrmSelect : Form
    {
        /// <summary>
        /// Placeholder shown in an empty, unfocused search box; setBSFilter treats text equal to it
        /// as no search.
        /// </summary>
        private string searchInitText = mdlMain.GetMsg("SearchInitText");
        public readonly string ctrCode;
        public readonly bool hasCOD;

        public FrmSelect(string ctrCode, string contactName, string contactPhone, string contactEmail, bool hasCOD)
        {
            this.ctrCode = ctrCode;
            this.hasCOD = hasCOD;
            InitializeComponent();

            this.txtSearch.Text = searchInitText;
            // The warning text is set only for country code "CZ"; all other countries get an empty
            // label.
            this.lblDOPSelectWarning.Text = this.ctrCode == "CZ" ? mdlMain.GetMsg("DOPSelectWarning") : "";

            this.RecipientName = contactName;
            this.RecipientPhone = contactPhone;
            this.RecipientEmail = contactEmail;

            // ctrPoints keeps every point of the country; only the grid list is narrowed to COD
            // handlers when hasCOD is true.
            ctrPoints = DropoffPoints.This.GetData(ctrCode);
            items = new BRIRODOR.Utility.FilteredBindingList<DGVItem>();
            items.SrcItems = ctrPoints.Where(i => !this.hasCOD || i.IsCODHandler)
                .Select(i => new DGVItem(i)).ToList();

            // The grid is bound through this BindingSource, so setting its Filter in setBSFilter
            // narrows the rows.
            itemsBS = new BindingSource(items, null);
            this.dgvData.DataSource = itemsBS;
        }

        /// <summary>
        /// These fields are static, so every FrmSelect shares them and each new form replaces the
        /// previous form's list and binding.
        /// </summary>
        private static BindingSource itemsBS;
        private static BRIRODOR.Utility.FilteredBindingList<DGVItem> items;
        private static List<DropoffPoint> ctrPoints;

        private void FrmSelect_Load(object sender, EventArgs e)
        {
        }

        public class DGVItem : BRIRODOR.Utility.IFilterable
        {
            /// <summary>
            /// Localized day names are built once, the first time DGVItem is used, and are looked
            /// up by the point's Day value cast to DayOfWeek.
            /// </summary>
            private static Dictionary<DayOfWeek, string> dayNames = new Dictionary<DayOfWeek, string>() {
                    { DayOfWeek.Monday, mdlMain.GetMsg("Monday") },
                    { DayOfWeek.Tuesday, mdlMain.GetMsg("Tuesday") },
                    { DayOfWeek.Wednesday, mdlMain.GetMsg("Wednesday") },
                    { DayOfWeek.Thursday, mdlMain.GetMsg("Thursday") },
                    { DayOfWeek.Friday, mdlMain.GetMsg("Friday") },
                    { DayOfWeek.Saturday, mdlMain.GetMsg("Saturday") },
                    { DayOfWeek.Sunday, mdlMain.GetMsg("Sunday") },
                };

            public string ID { get; set; }
            public Bitmap ParcelShopType { get; set; }
            public string Address { get; set; }

            public int? HouseNumber { get; set; }
            public string HouseNumberInfo { get; set; }

            public string Openings { get; set; }
            public string OpeningsTimes { get; set; }
            public Bitmap Maps { get; set; }

            /// <summary>
            /// Kept only for the shop/locker test in IsMatch.
            /// </summary>
            private bool IsParcelLocker { get; set; }

            public DGVItem(DropoffPoint item)
            {
                this.ID = item.ID;
                this.ParcelShopType = item.IsParcelLocker ? BRIRODOR.Properties.Resources.ParcelLocker_Small : BRIRODOR.Properties.Resources.ParcelShop_Small;
                // Address becomes several lines: the name, then street, house number and info
                // trimmed, then "country-zip city", then an optional contact line. For example,
                // "CZ", "11000" and "Praha" give "CZ-11000 Praha". getContactString supplies its
                // own leading line break, and a null from it prints as nothing.
                this.Address = string.Format("{0}\r\n{1}\r\n{2}-{3} {4}{5}", 
                    item.Name, 
                    (item.Address + ' ' + item.HouseNumber + ' ' + item.HouseNumberInfo).Trim(),
                    item.CtrCode,
                    item.ZipCode,
                    item.CityName,
                    getContactString(item.ContactName, item.ContactPhone));
                // Sunday (Day 0) is sorted as 7, so the days run Monday to Sunday. OpeningsTimes
                // uses the same order, so each time line sits beside its day name. A null Openings
                // leaves both columns null.
                this.Openings = item.Openings == null
                    ? null 
                    : string.Join("\r\n",
                        item.Openings
                            .OrderBy(i => (int)i.Day == 0 ? 7 : (int)i.Day)
                            .Select(i => string.Format("{0}", dayNames[(System.DayOfWeek)i.Day]))
                            .ToArray());
                // A mid-day break is added in parentheses only if it holds something besides
                // dashes and spaces. OpenHours "08:00-17:00" with MidBreak "12:00-13:00" gives
                // "08:00-17:00 (12:00-13:00)", while a MidBreak of " - " adds nothing.
                this.OpeningsTimes = item.Openings == null
                    ? null 
                    : string.Join("\r\n",
                        item.Openings
                            .OrderBy(i => (int)i.Day == 0 ? 7 : (int)i.Day)
                            .Select(i => string.Format("{0}{1}",
                                i.OpenHours,
                                i.MidBreak == null || i.MidBreak.Replace("-", "").Trim().Length == 0
                                ? ""
                                : string.Format(" ({0})", i.MidBreak)))
                            .ToArray());
                this.Maps = BRIRODOR.Properties.Resources.maps;

                this.IsParcelLocker = item.IsParcelLocker;
            }

            /// <summary>
            /// Returns null when both values are empty. Otherwise it returns the phone alone, the
            /// name alone, or "name (phone)", prefixed with CR LF so it becomes the last line of
            /// Address.
            /// </summary>
            private string getContactString(string name, string phone)
            {
                if (isEmpty(name) && isEmpty(phone))
                {
                    return null;
                }

                string contact;
                if (isEmpty(name))
                {
                    contact = phone;
                }
                else if (isEmpty(phone))
                {
                    contact = name;
                }
                else
                {
                    contact = string.Format("{0} ({1})", name, phone);
                }

                return "\r\n" + contact;
            }

            /// <summary>
            /// A string of only whitespace also counts as empty.
            /// </summary>
            private bool isEmpty(string value)
            {
                return string.IsNullOrEmpty(value) || value.Trim().Length == 0;
            }

            /// <summary>
            /// The expression must have the form "search&lt;|&gt;type"; without the separator,
            /// parts[1] throws. Type "0" accepts every point, "1" only non-lockers and "2" only
            /// lockers. The search part is lower-cased, has its diacritics removed and is matched
            /// as a substring against Address, Openings and ID, which are normalized the same way.
            /// For example, "praha&lt;|&gt;2" matches a locker whose address contains "Praha".
            /// </summary>
            public bool IsMatch(string expression)
            {
                bool match = false;

                string[] parts = expression.Split(new string[] { "<|>" }, StringSplitOptions.None);

                if (parts[1] == "0" /*both checked*/ || (!this.IsParcelLocker && parts[1] == "1") || (this.IsParcelLocker && parts[1] == "2"))
                {
                    match = true;
                }

                if (match)
                {
                    if (string.IsNullOrEmpty(parts[0]))
                    {
                        match = true;
                    }
                    else
                    {
                        string expr = BRIRODOR.Utility.Common.RemoveDiacritics(parts[0].ToLower());
                        match = stringPropertyIsMatch(this.Address, expr)
                            || stringPropertyIsMatch(this.Openings, expr)
                            || stringPropertyIsMatch(this.ID, expr)
                            ;
                    }
                }

                return match;
            }

            /// <summary>
            /// A null property never matches.
            /// </summary>
            private bool stringPropertyIsMatch(string propertyValue, string expression)
            {
                return propertyValue != null && BRIRODOR.Utility.Common.RemoveDiacritics(propertyValue.ToLower()).Contains(expression);
            }
        }

        /// <summary>
        /// Holds the DropoffPoint itself, not the grid item. It is set by
        /// dgvData_CurrentCellChanged and controls whether OK is enabled.
        /// </summary>
        public DropoffPoint Selected { get; set; }

        public string RecipientName
        {
            get { return this.txtName.Text; }
            set { this.txtName.Text = value; }
        }

        public string RecipientPhone
        {
            get { return this.txtPhone.Text; }
            set { this.txtPhone.Text = value; }
        }

        public string RecipientEmail
        {
            get { return this.txtEmail.Text; }
            set { this.txtEmail.Text = value; }
        }

        /// <summary>
        /// On Leave (true), the placeholder is restored in italic light gray only if the box is
        /// empty. On Enter (false), the box is cleared and set to black regular text only if it
        /// still shows the placeholder. Each Text change raises TextChanged and so setBSFilter, but
        /// the placeholder and an empty box give the same filter.
        /// </summary>
        private void setDefaultSearchText(bool setDefault)
        {
            if (setDefault)
            {
                if (this.txtSearch.Text.Length == 0)
                {
                    this.txtSearch.Text = this.searchInitText;
                    this.txtSearch.Font = new System.Drawing.Font(this.txtSearch.Font, System.Drawing.FontStyle.Italic);
                    this.txtSearch.ForeColor = System.Drawing.Color.LightGray;
                }
                return;
            }
            else
            {
                if (this.txtSearch.Text == this.searchInitText)
                {
                    this.txtSearch.Text = "";
                    this.txtSearch.ForeColor = Color.Black;
                    this.txtSearch.Font = new System.Drawing.Font(this.txtSearch.Font, System.Drawing.FontStyle.Regular);
                    return;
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

        private void txtSearch_TextChanged(object sender, EventArgs e)
        {
            setBSFilter();
        }

        /// <summary>
        /// itemsBS is null when the constructor writes the placeholder into the search box before
        /// the first binding exists. The type code is "0" when both boxes are checked, "2" for
        /// lockers only and "1" otherwise. The check-box handlers keep at least one box checked.
        /// </summary>
        private void setBSFilter() {
            if (itemsBS != null)
            {
                string expr = (this.txtSearch.Text == searchInitText ? "" : this.txtSearch.Text) + "<|>";
                if (this.chkParcelShop.Checked && this.chkParcelLocker.Checked)
                {
                    expr += "0";
                }
                else if (this.chkParcelLocker.Checked)
                {
                    expr += "2";
                }
                else
                {
                    expr += "1";
                }
                itemsBS.Filter = expr;
            }
        }

        /// <summary>
        /// Column index 5 is colMaps, the sixth grid column, and row -1 is the header. The point is
        /// found again by the ID in the row's colID cell, using the same COD filter, and a map
        /// search for its address is opened with Process.Start.
        /// </summary>
        private void dgvData_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex > -1 && e.ColumnIndex == 5)
            {
                DropoffPoint point = DropoffPoints.This.GetData(ctrCode)
                    .Where(i => !hasCOD || i.IsCODHandler)
                    .FirstOrDefault(i => i.ID == Convert.ToString(dgvData.Rows[e.RowIndex].Cells[colID.Index].Value));

                if (point != null)
                {
                    Process.Start(string.Format("http://maps.google.com/maps?z=16&t=m&output=html&q={0}-{1}, {2}, {3}", point.CtrCode, point.ZipCode, point.CityName, (point.Address + " " + point.HouseNumber + " " + point.HouseNumberInfo).Trim()));
                }
            }
        }

        /// <summary>
        /// If no point has the row's ID, Selected becomes null. If there is no current row,
        /// Selected keeps its previous value.
        /// </summary>
        private void dgvData_CurrentCellChanged(object sender, EventArgs e)
        {
            if (dgvData.CurrentRow != null)
            {
                this.Selected = DropoffPoints.This.GetData(ctrCode)
                    .Where(i => !hasCOD || i.IsCODHandler)
                    .FirstOrDefault(i => i.ID == Convert.ToString(dgvData.CurrentRow.Cells[colID.Index].Value));
            }
            btnOK.Enabled = this.Selected != null;
        }

        /// <summary>
        /// Every field is checked without stopping early, so all invalid boxes turn red at once and
        /// valid ones are reset to white. Name must not be blank. Phone is required, must parse
        /// with SMSNumber.TryParse for this country, and is then rewritten in its parsed form.
        /// Email is required and must pass IsValidEmail.
        /// </summary>
        private bool validateForm()
        {
            bool isValid = true;
            if (this.txtName.Text.Trim().Length == 0)
            {
                this.txtName.BackColor = Color.Red;
                isValid = false;
            }
            else
            {
                this.txtName.BackColor = Color.White;
            }

            if (this.txtPhone.Text.Trim().Length > 0)
            {
                SMSNumber smsNumber;

                if (!SMSNumber.TryParse(this.ctrCode, this.txtPhone.Text, out smsNumber))
                {
                    this.txtPhone.BackColor = Color.Red;
                    isValid = false;
                }
                else
                {
                    this.txtPhone.BackColor = Color.White;
                    this.txtPhone.Text = smsNumber.ToString();
                }
            }
            else
            {
                this.txtPhone.BackColor = Color.Red;
                isValid = false;
            }

            if (this.txtEmail.Text.Trim().Length > 0)
            {
                if (!BRIRODOR.Utility.Common.IsValidEmail(this.txtEmail.Text))
                {
                    this.txtEmail.BackColor = Color.Red;
                    isValid = false;
                }
                else
                {
                    this.txtEmail.BackColor = Color.White;
                }
            }
            else
            {
                this.txtEmail.BackColor = Color.Red;
                isValid = false;
            }

            return isValid;
        }

        /// <summary>
        /// A double-click also needs a selection. btnOK skips that test because its Enabled state
        /// already follows Selected.
        /// </summary>
        private void dgvData_CellContentDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (!validateForm())
            {
                return;
            }
            if (this.Selected != null)
            {
                this.DialogResult = System.Windows.Forms.DialogResult.OK;
                this.Close();
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            if (!validateForm())
            {
                return;
            }
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// Unchecking the last checked box checks the other one instead of filtering. That change
        /// raises the other box's CheckedChanged, which then calls setBSFilter. For example, with
        /// both boxes checked, unchecking lockers gives filter "1", and then unchecking shops
        /// re-checks lockers and gives "2".
        /// </summary>
        private void chkParcelLocker_CheckedChanged(object sender, EventArgs e)
        {
            if (!chkParcelLocker.Checked && !chkParcelShop.Checked)
            {
                chkParcelShop.Checked = true;
            }
            else
            {
                setBSFilter();
            }
        }

        private void chkParcelShop_CheckedChanged(object sender, EventArgs e)
        {
            if (!chkParcelShop.Checked && !chkParcelLocker.Checked)
            {
                chkParcelLocker.Checked = true;
            }
            else
            {
                setBSFilter();
            }
        }

        /// <summary>
        /// The type check boxes are enabled and shown only if the country has at least one parcel
        /// locker. This is tested on ctrPoints, before COD filtering.
        /// </summary>
        private void FrmSelect_Activated(object sender, EventArgs e)
        {
            this.dgvData.Enabled = true;
            this.dgvData.Visible = true;
            this.txtSearch.Enabled = true;
            this.txtSearch.Visible = true;
            if (ctrPoints.Any(i => i.IsParcelLocker))
            {
                this.chkParcelShop.Enabled = true;
                this.chkParcelShop.Visible = true;
                this.chkParcelLocker.Enabled = true;
                this.chkParcelLocker.Visible = true;
            }
        }
    }
}
