/*
 * Holds one grid row for sending shipment emails: sender, consignee, parcel and COD data, plus the
 * SMTP profile chosen for that row. The parcel list Pcls feeds the computed COD columns. IsMatch
 * filters rows against a search text by checking each shown text column in turn, then the piece
 * count and parcel IDs. Setting Email recomputes its validity, which the filter uses for the
 * invalid-email tag.
 */
using BRIRODOR.Utility;
using System.Collections.Generic;
using System.Linq;

namespace BRIRODOR.Smtp
{
  public class DgvItem : IFilterable
  {
    public bool Checked { get; set; }
    public AppSettings.SmtpSettings_Type Profile { get; set; }
    /// <summary>
    /// The key that the grid's profile column binds (the cell gives back text under Mono): the ID
    /// of Profile; a new ID takes the profile of that ID from Profiles.
    /// </summary>
    public string ProfileID { get { return Profile == null ? null : Profile.ID; } set { Profile = Profiles.FirstOrDefault(p => p.ID == value); } }
    public List<AppSettings.SmtpSettings_Type> Profiles { get; set; }
    public BRIRODOR.DataTypes.ParcelData ParcelData { get; set; }

    private string email;
    private bool emailIsValid;
    /// <summary>
    /// Validity is worked out once, when the value is set, so EmailIsValid stays in step only while
    /// Email is assigned through this setter.
    /// </summary>
    public string Email { get { return email; } set { email = value; emailIsValid = Common.IsValidEmail(email); } }
    public bool EmailIsValid { get { return emailIsValid; } }
    public long FirstPclID { get; set; }
    public string Imported { get; set; }
    public string SenderName { get; set; }
    public string SenderCountry { get; set; }
    public string ConsigName { get; set; }
    public string ConsigAddress { get; set; }
    public int? ConsigHouseNumber { get; set; }
    public string ConsigHouseNumberInfo { get; set; }
    public string ConsigZipcode { get; set; }
    public string ConsigCity { get; set; }
    /// <summary>
    /// For example, ConsigCountry "HU" and ConsigZipcode "1234" give "HU-1234". A null part formats
    /// as empty text, so a missing zip code gives "HU-".
    /// </summary>
    public string ConsigCCZipcode { get { return string.Format("{0}-{1}", ConsigCountry, ConsigZipcode); } }
    public string ConsigCountry { get; set; }
    public int Pcs { get; set; }
    public string CODAmount
    {
      get
      {
        if (Pcls == null) { return null; }
        // Sums COD over all parcels and labels the total with the currency of the first parcel
        // that has a positive amount. For example, 10 and 5.5 in EUR show as "15.50 EUR". A zero
        // total gives null, so the cell stays blank.
        var cod = Pcls.Sum(i => i.CODAmount);
        if (cod == 0) { return null; }
        return string.Format("{0:0.00} {1}", cod, Pcls.FirstOrDefault(i => i.CODAmount > 0).Curr);
      }
    }
    public string CODRef
    {
      get
      {
        if (Pcls == null) { return null; }
        var codOne = Pcls.FirstOrDefault(i => i.CODAmount > 0);
        if (codOne == null) { return null; }
        return codOne.CODRef;
      }
    }
    public string ClientRef { get; set; }
    public string Invoicing { get; set; }
    public string ClientNr { get; set; }
    public string Content { get; set; }
    public bool IsPSS { get; set; }
    /// <summary>
    /// Follows the sender's country for PSS rows and the consignee's country otherwise.
    /// </summary>
    public string EmailCountry { get { return IsPSS ? SenderCountry : ConsigCountry; } }
    public List<DgvItem_OnePcl> Pcls { get; set; }

    public bool IsMatch(string expression)
    {
      long lngTmp;
      if (string.IsNullOrEmpty(expression)) { return true; }

      bool invalidEmailOnly = false;
      // A search that starts with the tag keeps only rows whose email is invalid, and the rest of
      // the text still filters those rows.
      if (expression.StartsWith(FrmSendEmails.InvalidEmailTag))
      {
        invalidEmailOnly = true;
        expression = expression.Substring(FrmSendEmails.InvalidEmailTag.Length);
      }

      // Both the search text and each column value are lowercased and stripped of diacritics, so
      // matching is a case-insensitive substring test.
      string expr = Common.RemoveDiacritics(expression.ToLower());
      if (!invalidEmailOnly || !EmailIsValid)
      {
        if (!stringPropertyIsMatch(Imported, expr))
          if (!stringPropertyIsMatch(SenderName, expr))
            if (!stringPropertyIsMatch(ConsigName, expr))
              if (!stringPropertyIsMatch(ConsigAddress, expr))
                if (!stringPropertyIsMatch(ConsigCity, expr))
                  if (!stringPropertyIsMatch(ConsigCCZipcode, expr))
                    if (!stringPropertyIsMatch(CODAmount, expr))
                      if (!stringPropertyIsMatch(CODRef, expr))
                        if (!stringPropertyIsMatch(ClientRef, expr))
                          if (!stringPropertyIsMatch(Invoicing, expr))
                            if (!stringPropertyIsMatch(Content, expr))
                              if (!stringPropertyIsMatch(Email, expr))
                              {
                                int intTmp;
                                // A numeric search that matched no column still matches when it
                                // equals the piece count or any parcel ID. For example, "3"
                                // matches a row with Pcs 3. Parsing uses the text before
                                // lowercasing, with the tag already removed.
                                if (!int.TryParse(expression, out intTmp) || Pcs != intTmp) //pcs
                                  if (Pcls == null || !long.TryParse(expression, out lngTmp) || !Pcls.Any(i => i.PclID == lngTmp)) //pclid
                                    return false;
                              }
        return true;
      }
      return false;//when invalidEmailOnly is true but email is valid
    }

    /// <summary>
    /// A null column value never matches.
    /// </summary>
    private bool stringPropertyIsMatch(string propertyValue, string expression)
    {
      return propertyValue != null && BRIRODOR.Utility.Common.RemoveDiacritics(propertyValue.ToLower()).Contains(expression);
    }
  }

  public class DgvItem_OnePcl
  {
    public long PclID { get; set; }
    public decimal CODAmount { get; set; }
    public string Curr { get; set; }
    public string CODRef { get; set; }
  }
}
