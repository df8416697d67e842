using BRIRODOR.DataTypes;
using System;
using System.Collections.Generic;
using System.Data;
using BRIRODOR.Services;
using BRIRODOR.Utility;
using BRIRODOR.Tours;
using BRIRODOR.DalveTor.APIServiceData.PublicTools;

namespace BRIRODOR.ScanAndPrint
{
    /// <summary>
    /// Ellenőrzi a bejövő adatokat, de csak true-val tér vissza, 
    /// ha a rekord aktuális adatai ellenőrizve lettek és jóváhagyták.
    /// </summary>
    public class CheckData
    {
        DataRow src;
        List<ServiceData> svcData;
        bool isValidated;

        public CheckData(DataRow r)
        {
            src = r;            
        }

        /// <summary>
        /// Végzi el a Send rekord adatainak ellenőrzését.
        /// Ha valamelyik ellenőrzés nem sikerül, akkor vagy javításra lehet fölszólítani a felhasználót,
        /// vagy az adat hibás jelöléssel hozzáadható a fájllistához.
        /// </summary>
        /// <returns>True - ha az impotálás sikeres.</returns>
        public bool Validate()
        {
            // The flag is set only when validation succeeds, so a failed or cancelled validation
            // makes GetCheckedParcelData validate again.
            isValidated = false;
            // Every check runs even after one fails, so the correction form opens once with all
            // fields already normalised as far as possible.
            bool ret = true;

            //Kötelező mezők ellenőrzése
            foreach (string item in new string[] { "FROM_NAME", "FROM_ADDRESS", "FROM_CITY", "FROM_ZIP", "FROM_COUNTRY",
                "TO_NAME", "TO_ADDRESS", "TO_CITY", "TO_ZIP", "TO_COUNTRY" })
            {
                // A missing required field only marks the record as failed; the loop goes on, so
                // later checks still convert their values.
                if (src[item].IsNullOrEmpty())
                { 
                    ret = false; 
                }
            }
            //COD, sorszám és súly ellenőrzése
            //Ennek itt kell lenni, mert ezeket az értékeket még a csekkolás elött olyan formára hozom,
            //amilyen a BRIRODOR szolgáltatás kér - Decimális tizedesponttal elkülönítve és két tizedes jeggyel.
            decimal f;
            foreach (string item in new string[] { "COD", "COUNT", "WEIGHT" })
            {
                // Each value is written back as a decimal only when it parses; a field that does
                // not parse keeps its raw value for the correction form.
                if (!src[item].IsNumeric(out f))
                {
                    ret = false;
                }
                else
                {
                    // COUNT is also stored as a decimal here, which is why it is parsed again as
                    // an int further down.
                    src[item] = f;
                }
            }
            //Az e-mail címek ellenőrzése
            foreach (string item in new string[] { "FROM_EMAIL", "TO_EMAIL" })
            {
                if (!src[item].IsValidEmail())
                {
                    ret = false;
                }
            }
            //Country Records
            CountryRecord cr, toCr;
            //Numeric ClientNr ellenőrzése
            if (!CheckClientNr(src["CLIENTNR"]))
            {
                ret = false;
            }
            //Ha a COUNT mező értéke sikertelenül lett átkonvertálva int-re, akkor 1-főre javítjuk ezt
            int count;
            // COUNT was rewritten above as a decimal, so a value such as 2.5 fails int.TryParse
            // and becomes 1, as does 0 or an unparsable value.
            if (!int.TryParse(src["COUNT"].ToString(), out count) || count == 0)
            {
                src["COUNT"] = 1;
            }
            //Feladó Irányítószám, Utca és Város (from_zip, from_address és from_city) ellenőrzése
            if (Countries.This.GetRecord(Convert.ToString(src["FROM_COUNTRY"]), out cr))
            {
                // The column is overwritten with the resolved CountryRecord, so later reads of
                // this cell see the record rather than the imported text.
                src["FROM_COUNTRY"] = cr;
                string depo;
                string sortInfo, driver;
                // For the sender only the zip check result matters; the routing outputs are
                // discarded and only the recipient's routing is stored.
                if (!CheckZipCode(cr.CtrCode, src["FROM_ZIP"], src["FROM_ADDRESS"], src["FROM_HOUSENUMBER"], 
                    out depo, 
                    out sortInfo,
                    out driver))
                {
                    ret = false;
                }
            }
            else
            {
                ret = false;
            }
            //Címzett Irányítószám, Utca és Város (to_zip, to_address és to_city) és depó ellenőrzése
            if (Countries.This.GetRecord(Convert.ToString(src["TO_COUNTRY"]), out toCr))
            {
                src["TO_COUNTRY"] = toCr;
                string depo;
                string sortInfo, driver;
                if (!CheckZipCode(toCr.CtrCode, src["TO_ZIP"], src["TO_ADDRESS"], src["TO_HOUSENUMBER"], 
                    out depo,
                    out sortInfo,
                    out driver))
                {
                    ret = false;
                }
                else
                {
                    // Depot, sorting and driver are taken from the recipient address, because the
                    // parcel is routed to that address.
                    src["DEPO"] = depo;
                    src["SORTINGINFO"] = sortInfo;
                    src["DRIVER"] = driver;
                }

                string curr;
                CODErrorType errType;
                // The COD check runs only when the recipient country resolves, since the limits
                // and currency depend on that country.
                if (!CheckCOD(toCr.CtrCode, src["COD"], out curr, out errType))
                {
                    ret = false;
                }
                else
                {
                    src["CURR"] = curr;
                }
            }
            else
            {
                ret = false;
            }
            //Szolgáltatások ellenőrzése
            object t=src["TO_CONTACT"];
            List<ServiceData> svcData;
            CheckServices.ServiceErrorType svcError;
            string msgError;
            // If a country lookup failed, cr or toCr is still null here; the zone check then fails
            // and the services are rejected.
            if (!CheckServices.Validate(src["SERVICES"], cr, toCr, src["TO_ZIP"], src["CLIENTNR"], ref t, src["TO_PHONE"], src["TO_EMAIL"],
                out svcData, out svcError, out msgError))
            {
                ret = false;                
            }
            else
            {
                // This assigns the field, since the local variable of the same name hides it.
                this.svcData = svcData;
                src["TO_CONTACT"] = t;
            }

            // The form opens only when at least one check failed; cancelling it makes the whole
            // record fail.
            isValidated = ret || showCheckingForm();
            return isValidated;
        }

        /// <summary>
        /// COD ellenőrzés hibatípusai.
        /// </summary>
        public enum CODErrorType
        {
            None,
            CODNotNumber,
            NotAvailable,
            OverMax,
            WrongRounding
        }

        /// <summary>
        /// Megjeleníti a checkolós formot.
        /// </summary>
        /// <returns>True - ha a checkolási form OK gombbal lett bezárva.</returns>
        bool showCheckingForm()
        {
            using (FrmCheckData frm = new FrmCheckData(src))
            {
                if (frm.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // The form may hand back a different row, so later reads of src use the
                    // corrected data.
                    src = frm.DataSource;
                    svcData = frm.SvcData;
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }

        /// <summary>
        /// Ellenőrzi a paraméterként kapott irányítószámot és utcát.
        /// Végleges irányítószámot és utcát ad vissza.
        /// </summary>
        /// <param name="zipCode">Irányítószám.</param>
        /// <param name="streetName">Utca.</param>
        /// <returns>False - ha valamelyik adat nem értelmezhető rendesen, pl. Null, üres vagy nincs ilyen.</returns>
        public static bool CheckZipCode(string ctrCode, object zipCode, object streetName, object houseNumber, out string depo, out string sortingInfo, out string driver)
        {
            depo = null;
            sortingInfo = null;
            driver = null;
            // An empty zip is rejected even for countries without zone data.
            if (zipCode.IsNullOrEmpty())
            {
                return false;
            }

            //Ha nincs feltöltve a zónákra vonatkozó információ, akkor
            //azt veszem, hogy a zipCode-dal jó minden. Irányítószám-ellenőrzés (GEO-kóddal).

            if (!ToursUtil.This.CountryExists(ctrCode))
            {
                return true;
            }

            // With no separate house number, the street text is split into a street name and a
            // house number before the routing lookup.
            if (string.IsNullOrWhiteSpace(houseNumber.ToString()))
            {
                BRIRODOR.DalveTor.APIServiceData.PublicTools.Address addr = BRIRODOR.DalveTor.APIServiceData.PublicTools.AddressTool.GetAddress(streetName.ToString());
                streetName = addr.StreetName;
                houseNumber = addr.HouseNumber;
            }

            global::Routing routing = GEORouting.GetRoutingData(ctrCode, zipCode.ToString(), streetName.ToString(), houseNumber.ToString());

            // A null result means no route was found for this address.
            if (routing == null)
            {
                return false;
            }

            depo = routing.DepotNumber;
            sortingInfo = routing.HubSorting;
            driver = routing.Driver;

            return true;
        }

        #region Fizetési paraméterek ellenőrzése

        /// <summary>
        /// Ellenőrzi a kapott COD összeget.
        /// </summary>
        /// <param name="codAmount">COD Amount.</param>
        /// <param name="curr">Currency(out).</param>
        /// <returns>True - ha a COD megfelelő.</returns>
        public static bool CheckCOD(string ctrCode, object codAmount, out string curr, out CODErrorType errorType)
        {
            curr = null;
            errorType = CODErrorType.None;
            
            //Ha a null-os érték NE legyen OK, akkor egy üres stringehez, pl: ToString(), hasonlítsd!

            if (codAmount.IsNullOrEmpty())
            {
                return true;
            }

            decimal cod;
            if (!codAmount.IsNumeric(out cod))
            {
                errorType = CODErrorType.CODNotNumber;
                return false;
            }

            // A zero amount also means no COD and skips the per-country limits.
            if (cod == 0)
            {
                return true;
            }

            CODItem item = ServicesUtil.Instance.GetCODRecord(ctrCode);

            if (item == null)
            {
                // errorType stays None here even though the check fails, because a nonzero COD is
                // not offered for this country.
                return false;
            }

            // The currency is set before the rounding and maximum checks, so it is filled in even
            // when the check fails.
            curr = item.Currency;
            
            // The amount must be a whole multiple of the rounding step. With a step of 5, 125
            // passes and 123 fails, since Math.Round(24.6) × 5 is 125.
            if (Math.Round(cod / item.Round) * item.Round != cod)
            {
                errorType = CODErrorType.WrongRounding;
                return false;
            }

            if (cod > item.Max)
            {
                errorType = CODErrorType.OverMax;
                return false;
            }

            return true;
        }

        #endregion

        /// <summary>
        /// Vissza-adja az ellenőrzött ParcelData objektumot.
        /// </summary>
        /// <returns>Ellenőrzött és javított ParcelData obj.</returns>
        public BRIRODOR.DataTypes.ParcelData GetCheckedParcelData()
        {
            // Validate runs here only if it has not succeeded yet. A record that fails validation
            // is not built.
            if ((!isValidated) && (!Validate()))
            {
                return null;
            }

            BRIRODOR.DataTypes.ParcelData rec = new BRIRODOR.DataTypes.ParcelData();

            //Feladó
            rec.Sender.Name = src["FROM_NAME"].ToString();
            rec.Sender.Address = src["FROM_ADDRESS"].ToString();
            rec.Sender.HouseNumber = src["FROM_HOUSENUMBER"].ToString();
            rec.Sender.HouseNumberInfo = src["FROM_HOUSENUMBERINFO"].ToString();
            rec.Sender.City = src["FROM_CITY"].ToString();
            rec.Sender.ZipCode = src["FROM_ZIP"].ToString();

            CountryRecord cr;
            // The country cell may already hold a CountryRecord, so this lookup goes through its
            // ToString value.
            if (!Countries.This.GetRecord(src["FROM_COUNTRY"].ToString(), out cr))
            {
                return null;
            }

            rec.Sender.Country = cr;
            rec.Sender.Contact = src["FROM_CONTACT"].ToString();
            rec.Sender.Phone = src["FROM_PHONE"].ToString();
            rec.Sender.Email = src["FROM_EMAIL"].ToString();

            //Címzett
            rec.Consignee.Name = src["TO_NAME"].ToString();
            rec.Consignee.Address = src["TO_ADDRESS"].ToString();
            rec.Consignee.HouseNumber = src["TO_HOUSENUMBER"].ToString();
            rec.Consignee.HouseNumberInfo = src["TO_HOUSENUMBERINFO"].ToString();
            rec.Consignee.City = src["TO_CITY"].ToString();
            rec.Consignee.ZipCode = src["TO_ZIP"].ToString();

            //Ha nem tudunk a to elementből cr-t generálni, akkor abba hagyjuk.
            if (!Countries.This.GetRecord(src["TO_COUNTRY"].ToString(), out cr))
            {
                return null;
            }

            rec.Consignee.Country = cr;
            rec.Consignee.Contact = src["TO_CONTACT"].ToString();
            rec.Consignee.Phone = src["TO_PHONE"].ToString();
            rec.Consignee.Email = src["TO_EMAIL"].ToString();

            rec.ClientNr = src["CLIENTNR"].ToString();
            // These parses throw if the correction form left a value that is not a number.
            rec.Count = int.Parse(src["COUNT"].ToString());
            rec.Weight = decimal.Parse(src["WEIGHT"].ToString());
            rec.ClientRef = src["CLIENT_REF"].ToString();
            rec.Content = src["INFO"].ToString();
            rec.COD = decimal.Parse(src["COD"].ToString());
            rec.Curr = src["CURR"].ToString();
            rec.CODRef = src["COD_REF"].ToString();
            rec.Depo = src["DEPO"].ToString();
            rec.SortingInfo = src["SORTINGINFO"].ToString();
            bool b2cv;
            // A missing or unreadable B2C value is taken as false.
            rec.B2C = bool.TryParse(src["B2C"].ToString(), out b2cv) ? b2cv : false;
            rec.Driver = src["DRIVER"].ToString();
            rec.Services = svcData;

            rec.Imported = DateTime.Now;

            return rec;
        }

        public static bool CheckClientNr(object clientNr)
        {
            decimal d;

            if (clientNr.IsNullOrEmpty() || (!clientNr.IsNumeric(out d)))
            {
                return false;
            }

            string cnr = clientNr.ToString().Trim();
            // An 8-digit number starting with 5 is padded to 9 digits, for example 51234567
            // becomes 051234567. Any other number shorter than 9 digits is rejected.
            if ((cnr.Length == 8) && cnr.StartsWith("5"))
            {
                cnr = "0" + cnr;
            }
            else
                if (cnr.Length < 9)
                {
                    return false;
                }

            // Single quotes are doubled before the number goes into the SQL text.
            using (DataTable tmpDT = mdlMain.GetDBData("SELECT null FROM pnrange WHERE clientnr='" + cnr.Replace("'", "''") + "'"))
            {
                // The number is valid only if the range table has at least one row for it.
                return ((tmpDT != null) && (tmpDT.Rows.Count > 0));
            }
        }
    }
}
