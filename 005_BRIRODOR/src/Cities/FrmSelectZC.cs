/*
 * Lets the user pick a zip code for one country code, either by narrowing county, then city, then
 * street, or by a free-text search over every record. CitiesDB.This supplies a nested dictionary
 * keyed by county, then city, then street, with ZCR arrays at the leaves. The fields cityRecords,
 * streetRecords and zipCodeRecords hold the current level, and each is reset whenever a combo
 * above it changes. Typing in the search box starts a 750 ms timer that runs FullTextSearch. OK
 * copies the chosen city, street and zip code into public properties and closes with
 * DialogResult.OK.
 */
using System;
using System.Windows.Forms;
using System.Linq;
using System.Drawing;
using System.Collections.Generic;
using BRIRODOR.Utility;
using BRIRODOR.Properties;

namespace BRIRODOR.Cities
{
	public class FrmSelectZC : Form
	{
		/// <summary>
		/// Country code passed to every CitiesDB lookup.
		/// </summary>
		private string ctrCode;
		/// <summary>
		/// Cities of the selected county, each mapping street names to records; null while no
		/// county is selected.
		/// </summary>
		private Dictionary<string, Dictionary<string, CitiesDB.ZCR[]>> cityRecords;
		private Dictionary<string, CitiesDB.ZCR[]> streetRecords;
		/// <summary>
		/// Records whose zip codes fill cmbZipCodes; when null, refreshZipCodeCmb derives them from
		/// the nearest non-null level above.
		/// </summary>
		private CitiesDB.ZCR[] zipCodeRecords;
		public FrmSelectZC(string ctrCode)
		{
			this.ctrCode = ctrCode;
			InitializeComponent();
		}
		/// <summary>
		/// The form is shown before the focus calls because Focus has no effect on a control that
		/// is not yet visible.
		/// </summary>
		private void FrmSelectZC_Load(object sender, EventArgs e)
		{
			if (!loadData())
				return;
			Show();
			cmbCounty.Select();
			cmbSearch.Focus();
		}
		/// <summary>
		/// Read by the caller after DialogResult.OK; each is set only when its combo holds a
		/// selection.
		/// </summary>
		public string CityName { get; set; }
		public string Street { get; set; }
		public string ZipCode { get; set; }
		private void refreshZipCodeCmb()
		{
			// With no street chosen, records are flattened from the level above, so a city whose
			// only street key is empty shows all of that city's zip codes.
			if (zipCodeRecords == null)
			{
				if (streetRecords != null)
					zipCodeRecords = streetRecords.SelectMany(i => i.Value).ToArray();
				else if (cityRecords != null)
					zipCodeRecords = cityRecords.SelectMany(cr => cr.Value.SelectMany(sr => sr.Value)).ToArray();
			}
			// Distinct zip codes, e.g. records 1000, 1000, 1001 give two items.
			var zipCodeRecord_ZipCode = zipCodeRecords.GroupBy(i => i.ZipCode).Select(i => i.Key).ToArray();
			// For large lists the label is repainted at once, because the UI thread stays busy
			// until the fill finishes.
			if (zipCodeRecord_ZipCode.Length > 300)
			{
				lblLoading.Text = mdlMain.GetMsg("Searching");
				lblLoading.Refresh();
			}
			cmbZipCodes.Items.Clear();
			cmbZipCodes.Items.AddRange(zipCodeRecord_ZipCode);
			cmbZipCodes.SelectedIndex = 0;
			lblLoading.Text = string.Format(mdlMain.GetMsg("FoundItems"), cmbZipCodes.Items.Count);
		}
		/// <summary>
		/// Records listed in cmbSearch; when empty, loadData reloads the full list for the country.
		/// </summary>
		private List<CitiesDB.ZCR> SearchResult = new List<CitiesDB.ZCR>();

		/// <summary>
		/// Joins city, street, county and zip into one search item; cmbSearch_SelectedIndexChanged
		/// splits it back by index (0 city, 1 street, 2 county).
		/// </summary>
		private readonly string[] srcSep = new string[] { "\x1F;" };
		/// <summary>
		/// Fills cmbSearch from SearchResult and cmbCounty from the non-empty county keys; always
		/// returns true.
		/// </summary>
		private bool loadData()
		{
			if (SearchResult.Count == 0)
				SearchResult = CitiesDB.This.GetDBFull(ctrCode).ToList();
			fillCmb(cmbSearch, SearchResult.Select(r => r.City + srcSep[0] + r.Street + srcSep[0] + r.County + srcSep[0] + r.ZipCode).ToArray());
			fillCmb(cmbCounty, CitiesDB.This.GetDB(ctrCode).Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray());
			return true;
		}
		/// <summary>
		/// True only when the combo is enabled, has items and has a selected index.
		/// </summary>
		private bool cmbHasSelectedElement(ComboBox cmb)
		{
			if (!cmb.Enabled || cmb.Items.Count == 0)
				return false;
			return cmb.SelectedIndex > -1;
		}
		/// <summary>
		/// Placeholder texts that fillCmb writes when a combo gets several items and nothing is
		/// chosen.
		/// </summary>
		private string NO_SEL = mdlMain.GetMsg("PleaseSelect");
		private string NO_SEARCH = mdlMain.GetMsg("SearchInitText");

		/// <summary>
		/// Runs on commit and on Leave. Setting Text does not raise SelectionChangeCommitted, so
		/// each handler is called directly, county first because it loads cityRecords, then city,
		/// which loads streetRecords. The street step is skipped for an empty street, since the
		/// city handler has already filled the zip list. Exceptions are swallowed.
		/// </summary>
		private void cmbSearch_SelectedIndexChanged(object sender, EventArgs e)
		{
			try
			{
				if (!cmbHasSelectedElement(cmbSearch))
					return;
				cmbCounty.Text = Convert.ToString(cmbSearch.SelectedItem).Split(srcSep, StringSplitOptions.None)[2];
				cmbCounty_SelectedIndexChanged(sender, e);
				cmbCity.Text = Convert.ToString(cmbSearch.SelectedItem).Split(srcSep, StringSplitOptions.None)[0];
				cmbCity_SelectedIndexChanged(sender, e);
				if (Convert.ToString(cmbSearch.SelectedItem).Split(srcSep, StringSplitOptions.None)[1].Length > 0)
				{
					cmbStreet.Text = Convert.ToString(cmbSearch.SelectedItem).Split(srcSep, StringSplitOptions.None)[1];
					cmbStreet_SelectedIndexChanged(sender, e);
				}
				cmbZipCodes.Focus();
			}
			catch { }
		}
		/// <summary>
		/// With no county selected, all three levels and the city and street combos are cleared.
		/// </summary>
		private void cmbCounty_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (!cmbHasSelectedElement(cmbCounty))
			{
				zipCodeRecords = null;
				streetRecords = null;
				cityRecords = null;
				fillCmb(cmbStreet, null);
				fillCmb(cmbCity, null);
				return;
			}
			CitiesDB.This.GetDB(ctrCode).TryGetValue((string)cmbCounty.SelectedItem, out cityRecords);
			zipCodeRecords = null;
			streetRecords = null;
			fillCmb(cmbStreet, null);
			fillCmb(cmbCity, cityRecords.Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray());
			cmbZipCodes.Items.Clear();
			cmbZipCodes.Refresh();
		}

		/// <summary>
		/// Any keystroke drops every level below the county. Empty text restores the full county
		/// list; otherwise keys are kept whose lower-cased, Common.RemoveDiacritics form starts
		/// with the typed text treated the same way.
		/// </summary>
		private void cmbCounty_TextUpdate(object sender, EventArgs e)
		{
			if (cityRecords != null || streetRecords != null || zipCodeRecords != null)
			{
				zipCodeRecords = null; streetRecords = null; cityRecords = null;
				fillCmb(cmbZipCodes, null); fillCmb(cmbStreet, null);fillCmb(cmbCity, null);
			}

			string filter_param = cmbCounty.Text;
			if (string.IsNullOrEmpty(filter_param))
			{
				cmbCounty.Items.Clear();
				cmbCounty.Refresh();
				Application.DoEvents();
				fillCmb(cmbCounty, CitiesDB.This.GetDB(ctrCode).Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray());
				cmbCounty.DroppedDown = false;
				cmbCounty.SelectedIndex = -1;
			}
			else
			{
				var filtered = CitiesDB.This.GetDB(ctrCode).Keys.Where(i => !string.IsNullOrEmpty(i) && Common.RemoveDiacritics(i.ToLower()).StartsWith(Common.RemoveDiacritics(filter_param.ToLower()))).ToList();
				fillCmb(cmbCounty, filtered.ToArray());
				cmbCounty.DroppedDown = filtered.Count > 0;
				cmbCounty.IntegralHeight = true;
				// Refilling clears the text, so the typed filter and the caret position are put
				// back.
				cmbCounty.SelectedIndex = -1;
				cmbCounty.Text = filter_param;
				cmbCounty.SelectionStart = filter_param.Length;
				cmbCounty.SelectionLength = 0;
			}
		}
		/// <summary>
		/// If the city has more than one street, the zip list waits for a street choice. Otherwise
		/// zip codes are shown at once and the street combo is disabled.
		/// </summary>
		private void cmbCity_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (!cmbHasSelectedElement(cmbCity) || cityRecords == null)
			{
				zipCodeRecords = null;
				streetRecords = null;
				fillCmb(cmbZipCodes, null);
				fillCmb(cmbStreet, null);
				return;
			}
			zipCodeRecords = null;
			cityRecords.TryGetValue((string)cmbCity.SelectedItem, out streetRecords);
			fillCmb(cmbStreet, streetRecords.Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray());
			if (streetRecords.Count > 1)
				cmbZipCodes.Items.Clear();
			else
				refreshZipCodeCmb();
			cmbStreet.Enabled = streetRecords.Count > 1;
		}

		/// <summary>
		/// Works like cmbCounty_TextUpdate for cities. It passes disableIfEmpty false, so the combo
		/// stays editable while nothing matches.
		/// </summary>
		private void cmbCity_TextUpdate(object sender, EventArgs e)
		{
			if (streetRecords != null || zipCodeRecords != null)
			{
				zipCodeRecords = null; streetRecords = null;
				fillCmb(cmbZipCodes, null); fillCmb(cmbStreet, null);
			}

			string filter_param = cmbCity.Text;
			if (string.IsNullOrEmpty(filter_param))
			{
				cmbCity.Items.Clear(); cmbCity.Refresh(); Application.DoEvents();
				if (cityRecords != null)
					fillCmb(cmbCity, cityRecords.Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray(), false);
				cmbCity.DroppedDown = false;
				cmbCity.SelectedIndex = -1;
			}
			else
			{
				var filtered = cityRecords.Keys.Where(i => !string.IsNullOrEmpty(i) && Common.RemoveDiacritics(i.ToLower()).StartsWith(Common.RemoveDiacritics(filter_param.ToLower()))).ToList();
				fillCmb(cmbCity, filtered.ToArray(), false);
				cmbCity.DroppedDown = filtered.Count > 0;
				cmbCity.IntegralHeight = true;
				cmbCity.SelectedIndex = -1;
				cmbCity.Text = filter_param;
				cmbCity.SelectionStart = filter_param.Length;
				cmbCity.SelectionLength = 0;
			}
		}
		/// <summary>
		/// Looks up the chosen street's records and lists their zip codes.
		/// </summary>
		private void cmbStreet_SelectedIndexChanged(object sender, EventArgs e)
		{
			if(!cmbHasSelectedElement(cmbStreet)|| streetRecords == null)
				return;
			streetRecords.TryGetValue((string)cmbStreet.SelectedItem, out zipCodeRecords);
			refreshZipCodeCmb();
		}

		private void cmbStreet_TextUpdate(object sender, EventArgs e)
		{
			if (zipCodeRecords != null)
			{
				zipCodeRecords = null; fillCmb(cmbZipCodes, null);
			}

			string filter_param = cmbStreet.Text;
			if (string.IsNullOrEmpty(filter_param))
			{
				cmbStreet.Items.Clear(); cmbStreet.Refresh(); Application.DoEvents();
				if (streetRecords != null)
					fillCmb(cmbStreet, streetRecords.Keys.Where(i => !string.IsNullOrEmpty(i)).ToArray(), false);
				cmbStreet.DroppedDown = false;
				cmbStreet.SelectedIndex = -1;
			}
			else
			{
				// Unlike the county and city filters, this one matches anywhere in the name
				// (Contains), not only at the start.
				var filtered = streetRecords.Keys.ToList().FindAll(x => { return !string.IsNullOrEmpty(x) && Common.RemoveDiacritics(x.ToLower()).Contains(Common.RemoveDiacritics(filter_param.ToLower())); });
				fillCmb(cmbStreet, filtered.ToArray(), false);
				cmbStreet.DroppedDown = filtered.Count > 0;
				cmbStreet.IntegralHeight = true;
				cmbStreet.SelectedIndex = -1;
				cmbStreet.Text = filter_param;
				cmbStreet.SelectionStart = filter_param.Length;
				cmbStreet.SelectionLength = 0;
			}
		}

		private bool isFullTextSearch = false; // Csak teljes keresésnél engedjük kiírni az eredménye akkor ha több mint 1 elem van.
		private bool isProcessFullTextSearch = false; // Éppen feldolgozzuk a kikeresést.
		/// <summary>
		/// Replaces the items with a sorted copy. With more than one item outside full-text mode, a
		/// placeholder is written and selected, so the next keystroke overwrites it. When
		/// disableIfEmpty is true, cmbSearch and cmbCounty stay enabled and the other combos are
		/// disabled while empty.
		/// </summary>
		private void fillCmb(ComboBox cmb, string[] items, bool disableIfEmpty = true)
		{
			if (cmb.Items.Count > 0)
			{
				cmb.Items.Clear(); cmb.Text = "";
			}
			if (items != null && items.Length > 0)
			{
				cmb.Items.AddRange(items.OrderBy(o => o).ToArray());
				if (items.Length > 1 && !isFullTextSearch)
				{
					cmb.Text = cmb.Name == "cmbSearch" ? NO_SEARCH : NO_SEL;
					cmb.SelectAll();
				}
			}
			if (disableIfEmpty)
				cmb.Enabled = cmb.Name == "cmbSearch" || cmb.Name == "cmbCounty" || cmb.Items.Count > 0;
			cmb.Refresh();
			Application.DoEvents();
		}
		/// <summary>
		/// On Enter in the search box, the first item is picked if none is selected and then
		/// applied. In the other combos the current item is committed and focus moves to the next
		/// control.
		/// </summary>
		private void cmbs_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				if (sender == cmbSearch)
				{
					if (cmbSearch.Items.Count > 0 && cmbSearch.SelectedIndex < 0)
					{
						cmbSearch.SelectedIndex = 0;
						cmbSearch.Refresh();
					}
					if (cmbSearch.SelectedIndex > -1)
					{
						cmbSearch_SelectedIndexChanged(cmbSearch, null);
						cmbZipCodes.Focus();
					}
					
				}
				else
				{

					if (sender == cmbCounty)
						cmbCounty_SelectedIndexChanged(cmbCounty, null);
					else if (sender == cmbCity)
						cmbCity_SelectedIndexChanged(cmbCity, null);
					else if (sender == cmbStreet)
						cmbStreet_SelectedIndexChanged(cmbStreet, null);
					SelectNextControl(GetNextControl((Control)sender, true), true, true, false, false);
				}
			}
		}

		/// <summary>
		/// Does nothing unless a zip code is selected and zipCodeRecords is non-empty.
		/// </summary>
		private void btnOK_Click(object sender, EventArgs e)
		{
			if (cmbZipCodes.SelectedIndex == -1 || zipCodeRecords == null || zipCodeRecords.Length == 0)
				return;
			if (cmbHasSelectedElement(cmbCity))
				CityName = Convert.ToString(cmbCity.SelectedItem);
			if (cmbHasSelectedElement(cmbStreet))
				Street = Convert.ToString(cmbStreet.SelectedItem);
			ZipCode = Convert.ToString(cmbZipCodes.SelectedItem);
			this.DialogResult = DialogResult.OK;
			Close();
		}

		private void cmbs_DropDown(object sender, EventArgs e)
		{
			((ComboBox)sender).AutoCompleteMode = AutoCompleteMode.None;
		}

		private void cmbs_DropDownClosed(object sender, EventArgs e)
		{
			((ComboBox)sender).AutoCompleteMode = AutoCompleteMode.None;
		}

		/// <summary>
		/// Tab anywhere but on btnOK is replaced by an Enter keystroke, so cmbs_KeyUp commits the
		/// combo and advances focus.
		/// </summary>
		protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
		{
			if ((ActiveControl != btnOK) && keyData == Keys.Tab)
			{
				SendKeys.Send("\r"); // Enter Key
				return true;
			}
			return base.ProcessCmdKey(ref msg, keyData);
		}

		/// <summary>
		/// Each change restarts the debounce timer. Text ending in ',', ' ' or ';' switches to
		/// full-text mode and starts the timer. In that mode, text with no separator, empty text or
		/// the placeholder resets to the full list. Otherwise the timer starts only when every term
		/// has 3+ characters, e.g. "Main s" waits and "Main str" starts.
		/// </summary>
		private void cmbSearch_TextChanged(object sender, EventArgs e)
		{
			try
			{
				tmrFullTextSearch.Stop();
				Application.DoEvents();
				if (isProcessFullTextSearch)
					return;
				var term_parts = cmbSearch.Text.Split(new char[] { ',', ' ', ';' }, StringSplitOptions.RemoveEmptyEntries);

				if (cmbSearch.Text.Contains(srcSep[0]))
					return;
				if (!isFullTextSearch && (cmbSearch.Text.EndsWith(",") || cmbSearch.Text.EndsWith(" ") || cmbSearch.Text.EndsWith(";")))
					isFullTextSearch = true;
				else if (isFullTextSearch && (!cmbSearch.Text.Contains(',') && !cmbSearch.Text.Contains(' ') && !cmbSearch.Text.Contains(';') || cmbSearch.Text == "" || cmbSearch.Text == NO_SEARCH))
				{
					// Guards re-entry, because ResetText and loadData change Text and raise this
					// event again.
					isProcessFullTextSearch = true;
					cmbSearch.DroppedDown = false;
					cmbSearch.ResetText();
					isFullTextSearch = false;
					SearchResult.Clear();
					loadData();
					cmbSearch.Refresh();
					isProcessFullTextSearch = false;
					return;
				}
				else if (!isFullTextSearch || term_parts.Length == 0 || term_parts.Any(i => i.Length < 3))
				{
					if (isFullTextSearch)
					{
						cmbSearch.DroppedDown = false;
						cmbSearch.Select(cmbSearch.Text.Length, 0);
					}
					return;
				}
				lock (FullTextSearchLock)
					tmrFullTextSearch.Start();
			}
			catch { }
		}
		public object FullTextSearchLock = new object();
		/// <summary>
		/// Each term longer than 2 characters narrows the query: a record stays if its city, street
		/// or county (lower-cased, diacritics removed) or its zip contains the term. On no match
		/// the list is left unchanged.
		/// </summary>
		public void FullTextSearch()
		{
			try
			{
				isProcessFullTextSearch = true;
				cmbSearch.DroppedDown = false;
				cmbSearch.Refresh();
				Application.DoEvents();
				string searchText = cmbSearch.Text;
				IEnumerable<CitiesDB.ZCR> query = from c in CitiesDB.This.GetDBFull(ctrCode) select c;
				var term_parts = searchText.Split(new char[] { ',', ' ', ';' }, StringSplitOptions.RemoveEmptyEntries);
				foreach (var item in term_parts)
				{
					var term = item.ToLower();
					if (term.Length <= 2)
						continue;
					query = query.Where(c => Common.RemoveDiacritics(c.City.ToLower()).Contains(Common.RemoveDiacritics(term)) || Common.RemoveDiacritics(c.Street.ToLower()).Contains(Common.RemoveDiacritics(term)) || Common.RemoveDiacritics(c.County.ToLower()).Contains(Common.RemoveDiacritics(term)) || c.ZipCode.ToLower().Contains(term));
				}
				if (query.Count() > 0)
				{
					SearchResult = query.ToList();
					// isFullTextSearch is true here, so fillCmb writes no placeholder; the typed
					// text is then restored after ResetText.
					loadData();
					cmbSearch.ResetText();
					cmbSearch.DroppedDown = true;
					cmbSearch.Text = searchText;
				}
				cmbSearch.Select(cmbSearch.Text.Length, 0);
				cmbSearch.Refresh();
				isProcessFullTextSearch = false;
			}
			catch
			{

			}
		}

		/// <summary>
		/// Stopping the timer first makes one pause in typing trigger one search; the lock is the
		/// same one taken when the timer is started.
		/// </summary>
		private void tmrFullTextSearch_Tick(object sender, EventArgs e)
		{
			lock (FullTextSearchLock)
			{
				tmrFullTextSearch.Stop();
				FullTextSearch();
			}
		}

		private System.ComponentModel.IContainer components;
		private Label lblCounty;
		private Label lblCity;
		private Label lblStreet;
		private Label lblZipCode;
		private Button btnCancel;
		private Button btnOK;
		private ComboBox cmbZipCodes;
		private ComboBox cmbStreet;
		private ComboBox cmbCity;
		private ComboBox cmbCounty;
		private Label lblLoading;
		private ComboBox cmbSearch;
		private Timer tmrFullTextSearch;

		/// <summary>
		/// The timer is created with components, so it is disposed here too.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
				components.Dispose();
			base.Dispose(disposing);
		}

		/// <summary>
		/// The county, city and street handlers are wired to SelectionChangeCommitted, so they run
		/// only on a user choice or a direct call.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSelectZC));
			lblCounty = new Label();
			lblCity = new Label();
			lblStreet = new Label();
			lblZipCode = new Label();
			cmbZipCodes = new ComboBox();
			cmbStreet = new ComboBox();
			cmbCity = new ComboBox();
			cmbCounty = new ComboBox();
			lblLoading = new Label();
			btnCancel = new Button();
			btnOK = new Button();
			cmbSearch = new ComboBox();
			tmrFullTextSearch = new Timer(components);
			SuspendLayout();

			resources.ApplyResources(lblCounty, "lblCounty");
			lblCounty.Name = "lblCounty";

			resources.ApplyResources(lblCity, "lblCity");
			lblCity.Name = "lblCity";

			resources.ApplyResources(lblStreet, "lblStreet");
			lblStreet.Name = "lblStreet";

			resources.ApplyResources(lblZipCode, "lblZipCode");
			lblZipCode.Name = "lblZipCode";

			resources.ApplyResources(cmbZipCodes, "cmbZipCodes");
			cmbZipCodes.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
			cmbZipCodes.AutoCompleteSource = AutoCompleteSource.ListItems;
			cmbZipCodes.BackColor = Color.FromArgb(255, 204, 0);
			cmbZipCodes.DropDownStyle = ComboBoxStyle.DropDownList;
			cmbZipCodes.ForeColor = Color.FromArgb(6, 26, 177);
			cmbZipCodes.FormattingEnabled = true;
			cmbZipCodes.Name = "cmbZipCodes";
			cmbZipCodes.Sorted = true;
			cmbZipCodes.KeyUp += cmbs_KeyUp;

			resources.ApplyResources(cmbStreet, "cmbStreet");
			cmbStreet.AutoCompleteSource = AutoCompleteSource.ListItems;
			cmbStreet.BackColor = Color.FromArgb(255, 204, 0);
			cmbStreet.ForeColor = Color.FromArgb(6, 26, 177);
			cmbStreet.Name = "cmbStreet";
			cmbStreet.DropDown += cmbs_DropDown;
			cmbStreet.SelectionChangeCommitted += cmbStreet_SelectedIndexChanged;
			cmbStreet.TextUpdate += cmbStreet_TextUpdate;
			cmbStreet.DropDownClosed += cmbs_DropDownClosed;
			cmbStreet.KeyUp += cmbs_KeyUp;

			resources.ApplyResources(cmbCity, "cmbCity");
			cmbCity.AutoCompleteSource = AutoCompleteSource.ListItems;
			cmbCity.BackColor = Color.FromArgb(255, 204, 0);
			cmbCity.ForeColor = Color.FromArgb(6, 26, 177);
			cmbCity.Name = "cmbCity";
			cmbCity.DropDown += cmbs_DropDown;
			cmbCity.SelectionChangeCommitted += cmbCity_SelectedIndexChanged;
			cmbCity.TextUpdate += cmbCity_TextUpdate;
			cmbCity.DropDownClosed += cmbs_DropDownClosed;
			cmbCity.KeyUp += cmbs_KeyUp;

			resources.ApplyResources(cmbCounty, "cmbCounty");
			cmbCounty.BackColor = Color.FromArgb(255, 204, 0);
			cmbCounty.ForeColor = Color.FromArgb(6, 26, 177);
			cmbCounty.Name = "cmbCounty";
			cmbCounty.DropDown += cmbs_DropDown;
			cmbCounty.SelectionChangeCommitted += cmbCounty_SelectedIndexChanged;
			cmbCounty.TextUpdate += cmbCounty_TextUpdate;
			cmbCounty.DropDownClosed += cmbs_DropDownClosed;
			cmbCounty.KeyUp += cmbs_KeyUp;

			resources.ApplyResources(lblLoading, "lblLoading");
			lblLoading.Name = "lblLoading";

			resources.ApplyResources(btnCancel, "btnCancel");
			btnCancel.BackColor = Color.FromArgb(6, 26, 177);
			btnCancel.DialogResult = DialogResult.Cancel;
			btnCancel.ForeColor = Color.FromArgb(255, 204, 0);
			btnCancel.Image = Resources.close;
			btnCancel.Name = "btnCancel";
			btnCancel.UseVisualStyleBackColor = false;

			resources.ApplyResources(btnOK, "btnOK");
			btnOK.BackColor = Color.FromArgb(6, 26, 177);
			btnOK.ForeColor = Color.FromArgb(255, 204, 0);
			btnOK.Image = Resources.ready;
			btnOK.Name = "btnOK";
			btnOK.UseVisualStyleBackColor = false;
			btnOK.Click += btnOK_Click;

			resources.ApplyResources(cmbSearch, "cmbSearch");
			cmbSearch.AutoCompleteMode = AutoCompleteMode.Suggest;
			cmbSearch.AutoCompleteSource = AutoCompleteSource.ListItems;
			cmbSearch.BackColor = Color.FromArgb(255, 204, 0);
			cmbSearch.DropDownHeight = 250;
			cmbSearch.ForeColor = Color.FromArgb(6, 26, 177);
			cmbSearch.Name = "cmbSearch";
			cmbSearch.DropDown += cmbs_DropDown;
			cmbSearch.SelectionChangeCommitted += cmbSearch_SelectedIndexChanged;
			cmbSearch.DropDownClosed += cmbs_DropDownClosed;
			cmbSearch.TextChanged += cmbSearch_TextChanged;
			cmbSearch.KeyUp += cmbs_KeyUp;
			cmbSearch.Leave += cmbSearch_SelectedIndexChanged;

			tmrFullTextSearch.Interval = 750;
			tmrFullTextSearch.Tick += tmrFullTextSearch_Tick;

			resources.ApplyResources(this, "$this");
			AutoScaleMode = AutoScaleMode.Font;
			BackColor = Color.FromArgb(6, 26, 177);
			Controls.Add(cmbSearch);
			Controls.Add(lblLoading);
			Controls.Add(cmbZipCodes);
			Controls.Add(cmbStreet);
			Controls.Add(cmbCity);
			Controls.Add(cmbCounty);
			Controls.Add(btnCancel);
			Controls.Add(btnOK);
			Controls.Add(lblZipCode);
			Controls.Add(lblStreet);
			Controls.Add(lblCity);
			Controls.Add(lblCounty);
			ForeColor = Color.FromArgb(255, 204, 0);
			FormBorderStyle = FormBorderStyle.FixedToolWindow;
			Name = "FrmSelectZC";
			Load += FrmSelectZC_Load;
			ResumeLayout(false);
			PerformLayout();
		}
	}
}
