/*
 * Parses and checks the service string imported with a parcel, returning the accepted services as
 * ServiceData items. Validate runs the stages in a fixed order, and the first stage to fail sets
 * svcError and errorInfo and stops. The stages are: optionally append EKR, parse into GLOID/Params
 * pairs, resolve each GLOID to a catalogue SID, drop duplicates, check pairwise compatibility,
 * check zone and pickup country, then check parameters per SID. The stages share the same result
 * list and change it in place. The SID lookup must run before the matrix, zone and parameter
 * checks, because those compare SID values.
 */
using BRIRODOR.DataTypes;
using BRIRODOR.Utility;
using System;
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.Services;
using BRIRODOR.Tours;
using BRIRODOR.DB;
using BRIRODOR.DalveTor.APIServiceData.PublicTools;

namespace BRIRODOR.ScanAndPrint
{
    public static class CheckServices
    {
        /// <summary>
        /// Treats two services as equal when their SID values match, whatever their GLOID or
        /// Params. The SIDs are only filled in by checkForUnknownServices, so this comparer is only
        /// meaningful after that step.
        /// </summary>
        class ServiceDataComparer : IEqualityComparer<ServiceData>
        {
            public bool Equals(ServiceData x, ServiceData y)
            {
                return x.SID == y.SID;
            }

            public int GetHashCode(ServiceData obj)
            {
                return obj.SID.GetHashCode();
            }
        }

        public enum ServiceErrorType
        {
            None,
            ParseError,
            UnknownService,
            NotImportableService,
            NotCompatibleServices,
            InvalidInArea,
            ParamsError
        }

        #region Public Methods

        #region Validate
        /// <summary>
        /// Ellenőrzi a szolgáltatásokat.
        /// </summary>
        /// <param name="importedServices">Szolgáltatások Importból</param>
        /// <param name="from_cr">Feladó Country Record</param>
        /// <param name="to_cr">Címzett Country Record</param>
        /// <param name="to_zip">Címzett Irányítószám</param>
        /// <param name="clientNr">Kliens szám</param>
        /// <param name="to_contact">Címzett ContactName</param>
        /// <param name="to_phone">Címzett Telefonszám</param>
        /// <param name="to_email">Címzett e-mail címe</param>
        /// <param name="result">Elfogadott szolgáltatások</param>
        /// <param name="svcError">Hibás szolgáltatás azonosítója</param>
        /// <param name="errorInfo">Hibával kapcsolatos információ</param>
        /// <returns>True - ha a szolgáltatások maradéktalanul elfogadhatóak a rendszerben.</returns>
        public static bool Validate(object importedServices, CountryRecord from_cr, CountryRecord to_cr, object to_zip, object clientNr, ref object to_contact, object to_phone, object to_email,
            out List<ServiceData> result, out ServiceErrorType svcError, out string errorInfo)
        {
            result = null;
            svcError = ServiceErrorType.None;
            errorInfo = null;
            // The contact keeps its value (blank when missing) unless a service parameter sets it;
            // the caller writes it back only on success.
            to_contact = to_contact ?? "";

            //Feladó ország a kliensszám alapján, ha nem található, akkor a feladó országa
            CountryRecord client_cr;
            // Services are validated against the client's country, taken from the client number,
            // rather than against the sender's country. Only when no country record matches that
            // code does the sender's record stand in.
            if (!Countries.This.GetRecord(mdlMain.CnrToCtrCode(clientNr.ToString()), out client_cr))
            {
                client_cr = from_cr;
            }

            //Alapértelmezett EKAER beállítás esetén az EKR szolgáltatás hozzáadása
            bool addEKR = (AppSettings.This.EKAERSettings != null) && AppSettings.This.EKAERSettings.IsDefault;

            // An empty import with no default EKR returns true and leaves result null. The caller
            // then has no service list, and no further stage runs.
            if (importedServices.IsNullOrEmpty())
            {
                if (addEKR)
                {
                    importedServices = "EKR()";
                }
                else
                {
                    return true;
                }
            }
            else if (addEKR && !importedServices.ToString().ToUpper().Contains("EKR("))
            {
                importedServices = string.Format("{0}{1}", importedServices, "EKR()");
            }
            
            //Importált szolgáltatások parszolása.
            if (!parseServices(importedServices.ToString(), out result))
            {
                svcError = ServiceErrorType.ParseError;
                return false;
            }

            //Nem ismert szolgáltatások, vagy nem importálható (CanEdit = 0) szolgáltatások keresése
            if (!checkForUnknownServices(result, out svcError, out errorInfo))
            {
                return false;
            }

            //Inkompatibilis szolgáltatások keresése
            if (!checkServicesMatix(result, out errorInfo))
            {
                svcError = ServiceErrorType.NotCompatibleServices;

                return false;
            }

            //Zóna szintű hozzáférés ellenőrzése
            if (!checkServicesInZone(client_cr, to_cr, result, out errorInfo))
            {
                svcError = ServiceErrorType.InvalidInArea;
                return false;
            }

            // Unlike the earlier stages, the parameter check collects every problem found before
            // it fails.
            List<string> errorMessages = new List<string>();

            //Paraméterek ellenőrzése
            if (!checkServiceParams(client_cr, to_cr, to_zip, clientNr, 
                ref to_contact, to_phone, to_email, result, out errorMessages))
            {
                svcError = ServiceErrorType.ParamsError;
                // When checkServiceParams fails on its early preconditions, no message was added,
                // so errorInfo is built from an empty list.
                errorInfo = errorMessages.ToString("\r\n");
                return false;
            }

            return true;
        }
        #endregion

        #region Private Functions

        /// <summary>
        /// Parszolja a szolgáltatásokat és a Txx szolgáltatás esetén is.
        /// </summary>
        /// <param name="services">Szolgáltatás Import mezőjében.</param>
        /// <param name="result">List.</param>
        /// <returns>True - ha a megadott szolgáltatások helyesen lettek parszolva.</returns>
        static bool parseServices(string services, out List<ServiceData> result)
        {
            result = null;
            if (services.IsNullOrEmpty())
            {
                return true;
            }

            //Szolgáltatások string-jónak felparszsolása.
            string[] itemsArray = services.Trim().Split(new char[] { ')' }, StringSplitOptions.RemoveEmptyEntries);
            result = new List<ServiceData>();
            string[] tmpArray;
            foreach (string item in itemsArray)
            {
                tmpArray = item.Split(new char[] { '(' });
                // A piece must hold exactly one '('. Otherwise the whole import is rejected and
                // result is reset to null. So a parameter that itself contains '(' fails parsing.
                if (tmpArray.Length != 2)
                {
                    result = null;
                    return false;
                }

                result.Add(new ServiceData()
                {
                    GLOID = tmpArray[0].Trim().ToUpper(),
                    Params = tmpArray[1].Trim()
                });
            }

            //Ha az FSS van valaminek az FDS-nek is lennie kell mögötte.
            //Ezt tkp. fölösleges importban megadni
            if (result.Any(i => i.GLOID == "FSS"))
            {
                if (!result.Any(i => i.GLOID == "FDS"))
                {
                    result.Add(new ServiceData()
                    {
                        GLOID = "FDS"
                    });
                }
            }

            return true;
        }

        /// <summary>
        /// Ellenőrzi, hogy vannak-e idegen GloID-k.
        /// </summary>
        /// <param name="importedServices">Szolgáltatások.</param>
        /// <param name="serviceError">Hiba típusa.</param>
        /// <param name="errorInfo">Idegen glóóid</param>
        /// <returns>True - ha nincsenek idegen vagy nem importálható GloId-k.</returns>
        static bool checkForUnknownServices(List<ServiceData> importedServices, out ServiceErrorType serviceError, out string errorInfo)
        {
            servicesItem svc;

            foreach (ServiceData item in importedServices)
            {
                // A catalogue entry matches either the plain GLOID or the GLOID with a leading
                // '#'. So an import does not need to include the '#'.
                svc = ServicesUtil.Instance.Data.Names.FirstOrDefault(p => (p.GLOID == item.GLOID) || (p.GLOID == "#" + item.GLOID));
                if (svc == null)
                {
                    errorInfo= item.GLOID;
                    serviceError = ServiceErrorType.UnknownService;
                    return false;
                }
                // A service that exists in the catalogue but has CanEdit set to 0 is rejected as
                // not importable. The first offending GLOID is reported.
                if (svc.CanEdit == 0)
                {
                    errorInfo = item.GLOID;
                    serviceError = ServiceErrorType.NotImportableService;
                    return false;
                }
                item.SID = svc.SID;
            }
            
            //Duplikátumok kiszedése
            List<ServiceData> distinctServices = importedServices.Distinct(new ServiceDataComparer()).ToList();
            importedServices.Clear();
            importedServices.AddRange(distinctServices);

            serviceError = ServiceErrorType.None;
            errorInfo = null;
            return true;
        }

        /// <summary>
        /// Ellenőrzi, hogy a szolgáltatások egymás mellett használhatóak-e.
        /// </summary>
        /// <param name="importedServices">Szolgáltatások.</param>
        /// <param name="errorInfo">Ellenőrzési hiba eredménye.</param>
        /// <returns>True - ha az ellenőrzés sikeres.</returns>
        static bool checkServicesMatix(List<ServiceData> importedServices, out string errorInfo)
        {
            // The matrix lists allowed combinations: a pair passes only if some row names both
            // SIDs, in either order. A single service, or services sharing one SID, forms no pair
            // and passes.
            string tmpStr;
            List<string> tmpList = new List<string>();
            // Every ordered pair is visited, so an unlisted pair A,B is reported once per
            // direction, as "B<->A" and "A<->B". The Contains check only removes exact repeats.
            foreach (ServiceData item1 in importedServices)
            {
                foreach (ServiceData item2 in importedServices)
                {
                    if (item1.SID == item2.SID)
                    {
                        continue;
                    }

                    if (ServicesUtil.Instance.Data.Matrix.Any(p => (p.S1 == item1.SID && p.S2 == item2.SID)
                        || (p.S1 == item2.SID && p.S2 == item1.SID)))
                    {
                        continue;
                    }

                    tmpStr = string.Format("{0}<->{1}", item2.GLOID, item1.GLOID);
                    if (!tmpList.Contains(tmpStr))
                    {
                        tmpList.Add(tmpStr);
                    }
                }
            }

            if (tmpList.Count > 0)
            {
                errorInfo = tmpList.ToString(", ");
                return false;
            }

            errorInfo = null;
            return true;
        }

        /// <summary>
        /// Ellenőrzi, hogy a szolgáltatások a zónában lesznek-e menedzselve, valamint, hogy a kapott országkódba
        /// importálhatóak-e.
        /// </summary>
        /// <param name="from_cr">Feladó regió.</param>
        /// <param name="to_cr">Címzett regió.</param>
        /// <param name="importedServices">Szolgáltatások.</param>
        /// <param name="gloID">Hibás szolgáltatás azonosítója.</param>
        /// <returns>True - ha mindegyik meg lesz menedzselve.</returns>
        static bool checkServicesInZone(CountryRecord from_cr, CountryRecord to_cr, List<ServiceData> importedServices, out string gloID)
        {
            // In normal use from_cr is the client's country record resolved in Validate, not
            // necessarily the sender's.
            if ((from_cr == null) || (to_cr == null) || (importedServices == null))
            {
                gloID = null;
                return false;
            }

            // The zone is worked out once for the route. Each service's own Zone value must be at
            // least as high as it, compared as integers.
            ZoneType zone = ServicesUtil.GetZone(from_cr.CtrCode, to_cr.CtrCode);

            foreach (ServiceData svc in importedServices)
            {
                // gloID is set before each test, so any failing return reports the service that
                // caused it.
                gloID = svc.GLOID;

                servicesItem item = ServicesUtil.Instance.Data.Names.FirstOrDefault(p => p.SID == svc.SID);
                if (item == null)
                {
                    return false;
                }

                if ((int)item.Zone < (int)zone)
                {
                    return false;
                }

                // "*" allows any pickup country. Otherwise the code is searched for as a substring
                // of the PickupCtrs text.
                if ((item.PickupCtrs != "*") && (!item.PickupCtrs.Contains(from_cr.CtrCode)))
                {
                    return false;
                }
            }

            gloID = null;
            return true;
        }

        #region Paraméterek ellenőrzése

        /// <summary>
        /// Ellenőrzi a szolgáltatás listát, hogy validak-e a paraméterek.
        /// </summary>
        /// <param name="from_cr">Feladó Country Record</param>
        /// <param name="to_cr">Címzett Country Record</param>
        /// <param name="to_zip">Címzett Irányítószám</param>
        /// <param name="clientNr">Kliens szám</param>
        /// <param name="to_contact">Címzett ContactName paraméter</param>
        /// <param name="to_phone">Címzett Telefonszám</param>
        /// <param name="to_email">Címzett e-mail címe</param>
        /// <param name="importedServices">Szolgáltatások Importból.</param>
        /// <param name="errorMessages">Hibák listája</param>
        /// <returns>True - ha minden paraméter <b>hibátlan</b>.</returns>
        static bool checkServiceParams(CountryRecord from_cr, CountryRecord to_cr, object to_zip, object clientNr,
            ref object to_contact, object to_phone, object to_email, List<ServiceData> importedServices, out List<string> errorMessages)
        {

            errorMessages = new List<string>();
            // A null list here means the parse step was skipped, so there is nothing to check.
            if (importedServices == null)
            {
                return true;
            }

            // These two early returns give false with no message in errorMessages. A missing route
            // record for the destination postcode fails every service list, even one whose
            // services need no parameters.
            foreach (object item in new object[] { from_cr, clientNr, to_cr, to_zip })
            {
                if (item.IsNullOrEmpty())
                {
                    return false;
                }
            }

            if (ToursUtil.This.GetRecord(to_cr.CtrCode, to_zip.ToString()) == null)
            {
                return false;
            }

            string tmpStr, sStr, errMsg;
            string c_zip = to_zip.ToString();
            string cnr = clientNr.ToString();
            // A 9-character client number is padded to 10 with a leading zero before it is
            // converted to a country code for the PSS/PRS date. For example "512345678" becomes
            // "0512345678".
            if (cnr.Length == 9)
            {
                cnr = "0" + cnr;
            }

            SMSNumber.ErrType sErr;

            // Services are checked in list order, and a service's Params is overwritten only when
            // its own check succeeds. So when the whole check fails, earlier items may already
            // hold rewritten parameters. SIDs with no case here pass without any parameter check.
            foreach (ServiceData item in importedServices)
            {
                switch (item.SID)
                {
                    case 2:
                    case 3:
                        tmpStr = item.Params;
                        if (!checkPSS_PRS_Params(from_cr, to_cr, cnr, ref tmpStr, out errMsg))
                        {
                            errorMessages.Add(errMsg);
                        }
                        else
                        {
                            item.Params = tmpStr;
                        }
                        break;
                    case 5:
                        if (item.Params.IsNullOrEmpty())
                        {
                            errorMessages.Add(mdlMain.GetMsg("EnterDocNr").Replace(":", "!"));
                        }
                        break;
                    case 8:
                        tmpStr = item.Params;
                        // Insurance is checked against the sender's country. It counts as export
                        // when the destination country code differs from the sender's.
                        if (!checkINSParams(ref tmpStr, from_cr, to_cr.CtrCode != from_cr.CtrCode, out errMsg))
                        {
                            errorMessages.Add(errMsg);
                        }
                        else
                        {
                            item.Params = tmpStr;
                        }
                        break;
                    case 9:
                        // SIDs 9 and 14 both use the T12 availability test for the destination
                        // postcode and differ only in their message. Neither looks at Params.
                        if (!ToursUtil.This.IsT12Available(to_cr.CtrCode, c_zip))
                        {
                            errorMessages.Add(mdlMain.GetMsg("NoT12ServiceArea"));
                        }
                        break;
                    case 12:
                        tmpStr = item.Params;
                        if (!checkDDSParams(ref tmpStr, out errMsg))
                        {
                            errorMessages.Add(errMsg);
                        }
                        else
                        {
                            item.Params = tmpStr;
                        }
                        break;
                    case 13:
                        tmpStr = item.Params;
                        if (!checkSDSParams(ref tmpStr, to_cr, c_zip, out errMsg))
                        {
                            errorMessages.Add(errMsg);
                        }
                        else
                        {
                            item.Params = tmpStr;
                        }
                        break;
                    case 14:
                        if (!ToursUtil.This.IsT12Available(to_cr.CtrCode, c_zip))
                        {
                            errorMessages.Add(mdlMain.GetMsg("NoSATServiceArea"));
                        }
                        break;
                    case 15:
                        if (item.Params.IsNullOrEmpty())
                        {
                            errorMessages.Add(mdlMain.GetMsg("ServParamNameMissing"));                            
                        }
                        else
                        {
                            // SID 15 replaces the contact outright. If it follows SID 24 in the
                            // list, it overwrites the "CS1 " prefix that 24 added.
                            to_contact = item.Params;
                        }
                        break;
                    case 18:
                    case 19:
                        sStr = item.Params;
                        // The SMS number is parsed against the sender's country when a service
                        // with SID 2 or 3 is in the list, and against the destination country
                        // otherwise.
                        if (!checkSMS_PASParams(ref sStr, importedServices.Any(svc => svc.SID == 2 || svc.SID == 3) ? from_cr : to_cr, out sErr))
                        {
                            if (sErr == SMSNumber.ErrType.MissingText)
                            {
                                errorMessages.Add(mdlMain.GetMsg("MissingSMSText"));
                            }
                            else
                                if (sErr == SMSNumber.ErrType.LongText)
                                {
                                    errorMessages.Add(mdlMain.GetMsg("LongSMSText"));
                                }
                                else
                                {
                                    errorMessages.Add(mdlMain.GetMsg("SMSNumberFail"));
                                }
                        }
                        else
                        {
                            item.Params = sStr;
                        }
                        break;
                    case 40:
                        sStr = item.Params;
                        if (!checkSMS_PASParams(ref sStr, importedServices.Any(svc => svc.SID == 2 || svc.SID == 3) ? from_cr : to_cr, out sErr))
                        {
                            if (sErr == SMSNumber.ErrType.MissingText)
                            {
                                errorMessages.Add(mdlMain.GetMsg("MissingSMSText"));
                            }
                            else
                                if (sErr == SMSNumber.ErrType.LongText)
                                {
                                    errorMessages.Add(mdlMain.GetMsg("LongSMSText"));
                                }
                                else
                                {
                                    errorMessages.Add(mdlMain.GetMsg("SMSNumberFail"));
                                }
                        }
                        else
                        {
                            item.Params = sStr;
                        }
                        break;
                    case 24:
                        if (to_phone.IsNullOrEmpty())
                        {
                            errorMessages.Add(string.Format(mdlMain.GetMsg("PASDialogTitle"), "Contact Service (CS1)"));
                        }
                        else
                        {
                            // SID 24 needs a recipient phone number. It prefixes the current
                            // contact text with "CS1 ", so a contact already set by an earlier SID
                            // 15 keeps that name after the prefix.
                            to_contact = string.Format("CS1 {0}", to_contact);
                        }
                        break;
                    case 26:
                        if (item.Params.IsNullOrEmpty())
                        {
                            // An empty e-mail parameter takes the recipient's e-mail address. It
                            // may stay empty only when FSS is also in the list; otherwise it is an
                            // error.
                            item.Params = Convert.ToString(to_email);
                        }

                        if (!item.Params.IsNullOrEmpty())
                        {
                            if (!item.Params.IsValidEmail())
                            {
                                errorMessages.Add(mdlMain.GetMsg("WrongEmailAddress"));
                            }
                        }
                        else if (!importedServices.Any(i => i.GLOID == "FSS"))
                        {
                            errorMessages.Add(mdlMain.GetMsg("WrongEmailAddress"));
                        }
                        break;
                    case 27:
                        if (item.Params.IsNullOrEmpty())
                        {
                            // An empty phone parameter takes the recipient's phone number. It is
                            // always checked against the destination country, and any failure
                            // gives the same message.
                            item.Params = Convert.ToString(to_phone);
                        }

                        sStr = item.Params;
                        if (!checkSMS_PASParams(ref sStr, to_cr, out sErr))
                        {
                            errorMessages.Add(mdlMain.GetMsg("SMSNumberFail"));
                        }
                        else
                        {
                            item.Params = sStr;
                        }
                        break;
                    case 35:
                        if (item.Params.IsNullOrEmpty())
                        {
                            errorMessages.Add(mdlMain.GetMsg("ServParamNameMissing"));
                        }
                        break;
                }
            }

            return errorMessages.Count == 0;
        }

        /// <summary>
        /// Ellenőrzi a PSS/PRS paramétereit országonként eltérő constraint-ekkel utólagos checkolással.
        /// </summary>
        /// <param name="from_cr">Feladó ország.</param>
        /// <param name="to_cr">Címzett ország.</param>
        /// <param name="clientNr">Kliens szám.</param>
        /// <param name="param">Paraméter.</param>
        /// <param name="errorMsg">Hibaüzenet.</param>
        /// <returns>True - megfelelő volt a paraméter</returns>
        static bool checkPSS_PRS_Params(CountryRecord from_cr, CountryRecord to_cr, string clientNr, ref string param, out string errorMsg)
        {
            errorMsg = null;
            string cc = mdlMain.CnrToCtrCode(clientNr);            

            // An empty parameter is filled with the next working day from today, as computed by
            // Holidays for the sender's country and the client's country code. Any date that
            // parses is normalised to "yyyy.MM.dd".
            if (param.IsNullOrEmpty())
            {
                //Ha valamiért nem hoztunk létre paramétert, akkor a következő munkanapot állitja be a rendszer.
                param = Holidays.This.GetNextWorkDay_ForPSS(from_cr.CtrCode, cc, DateTime.Now, 1).ToString("yyyy.MM.dd");
            }
            else
            {
                DateTime newDate;
                if (DateTime.TryParse(param, out newDate))
                {
                    param = newDate.ToString("yyyy.MM.dd");
                }
                else
                {
                    errorMsg = mdlMain.GetMsg("ServParamDateError");
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Ellenőrzi az INS paramétereit országonként eltérő constrainekkel utólagos checkolással.
        /// </summary>
        /// <param name="param">Paramétenr.</param>
        /// <param name="ctr">Ország.</param>
        /// <param name="isExport">Export küldemény-e.</param>
        /// <param name="errMsg">Hibaüzenet.</param>
        /// <returns>True - megfeleően volt kitöltve a paraméter mezője.</returns>
        static bool checkINSParams(ref string param, CountryRecord ctr, bool isExport, out string errMsg)
        {
            if (param.IsNullOrEmpty())
            {
                errMsg = mdlMain.GetMsg("EnterDocNr").Replace(":", "!");
                return false;
            }

            // The parameter must be a numeric insured amount. It is used to look up the insurance
            // GLOID.
            decimal cost;
            if (!param.IsNumeric(out cost))
            {
                errMsg = mdlMain.GetMsg("EnterDocNr").Replace(":", "!");
                return false;
            }

            // The COD record of the sender's country is required even though only its currency is
            // used, in the out-of-range message.
            CODItem codItem = ServicesUtil.Instance.GetCODRecord(ctr.CtrCode);
            if (codItem == null)
            {
                errMsg = mdlMain.GetMsg("ServParamZoneError") + " INS";
                return false;
            }

            decimal minN, maxN;
            ServicesUtil.SvcErrType sErr;
            // On success the numeric amount in param is replaced by the GLOID that GetINSGLOID
            // picks for this country, direction and amount. Later code therefore sees a service
            // identifier, not the amount.
            string insGLOID = ServicesUtil.Instance.GetINSGLOID(ctr.CtrCode, isExport, cost, out sErr, out minN, out maxN);
            if (insGLOID == null)
            {
                if (sErr == ServicesUtil.SvcErrType.InvalidCtrCode)
                {
                    errMsg = mdlMain.GetMsg("ServParamZoneError") + " INS";
                    return false;
                }
                else
                    if (sErr == ServicesUtil.SvcErrType.OutOfRange)
                    {
                        errMsg = mdlMain.GetMsg("CannotIns").Replace("#Min#", minN.ToString() + " " + codItem.Currency).Replace("#Max#", maxN.ToString() + " " + codItem.Currency);
                        return false;
                    }
            }

            param = insGLOID;

            errMsg = null;
            return true;
        }

        /// <summary>
        /// Ellenőrzi a DDS param kitöltését.
        /// </summary>
        /// <param name="param">Paraméter.</param>
        /// <param name="errMsg">Hibaüzenet.</param>
        /// <returns>True - megfelelő a DDS paramétere.</returns>
        static bool checkDDSParams(ref string param, out string errMsg)
        {
            DateTime dt;
            if ((param.IsNullOrEmpty()) || (!DateTime.TryParse(param, out dt)))
            {
                errMsg = mdlMain.GetMsg("ServParamDateError");
                return false;
            }

            // The date must fall between tomorrow and today plus MaxDays, both inclusive, compared
            // by date only. For example, with MaxDays 10 the date of today is rejected and the
            // date ten days ahead is accepted.
            if (dt.Date > DateTime.Now.AddDays(ServicesUtil.Instance.Data.DDS.MaxDays).Date ||
                dt.Date < DateTime.Now.AddDays(1).Date)
            {
                errMsg = mdlMain.GetMsg("OldDDSPrintDate");
                return false;
            }

            param = dt.ToString("yyyy.MM.dd");
            errMsg = null;
            return true;
        }

        /// <summary>
        /// Ellenőrzi a paraméterként kapott SDS-t.
        /// </summary>
        /// <param name="param">Paraméter.</param>
        /// <param name="ctr">Ország kód.</param>
        /// <param name="errMsg">Hibaüzenet.</param>
        /// <returns>True - ha megfelelő a paraméter.</returns>
        static bool checkSDSParams(ref string param, CountryRecord ctr, string cZipCode, out string errMsg)
        {
            // errMsg is set before each group of tests, so every early return carries the message
            // for that group: a generic country message, then the time-window message, then the
            // area message.
            errMsg = "Invalid country!";
            SDSItem sds = ServicesUtil.Instance.GetSDSRecord(ctr.CtrCode);
            if (sds == null)
            {
                return false;
            }

            errMsg = mdlMain.GetMsg("ServParamTimeError")
                .Replace("#FromTime#", sds.From.ToString())
                .Replace("#ToTime#", sds.To.ToString())
                .Replace("#MinHour#", sds.Min.ToString());

            // The parameter is two whole hours joined by '-'. With From 8, To 18 and Min 2, "9-12"
            // is accepted and becomes "09:00-12:00". "9-10" fails because its span of 1 is below
            // Min, and "7-12" fails because it starts before From.
            if ((param.IsNullOrEmpty()) || (param.Split('-').Length != 2))
            {
                return false;
            }

            string[] pcs = param.Split('-');
            int from, to;
            if ((!int.TryParse(pcs[0], out from)) || (!int.TryParse(pcs[1], out to)))
            {
                return false;
            }

            if ((from < sds.From) ||
                (to > sds.To) ||
                (to < from) ||
                ((to - from) < sds.Min))
            {
                return false;
            }

            // The postcode check runs only after the time window is accepted, so a bad window is
            // reported first.
            if (!ToursUtil.This.IsSDSAvailable(ctr.CtrCode, cZipCode))
            {
                errMsg = mdlMain.GetMsg("NoSDSServiceArea");
                return false;
            }

            param = string.Format("{0:00}:00-{1:00}:00", from, to);
            errMsg = "";
            return true;
        }

        static bool checkSMS_PASParams(ref string param, CountryRecord cr, out SMSNumber.ErrType errType)
        {
            SMSNumber pn;

            // On success the parameter is replaced by the parsed number's string form, for the
            // country code given.
            if (SMSNumber.TryParse(cr.CtrCode, param, out pn, out errType))
            {
                param = pn.ToString();
                return true;
            }

            errType = SMSNumber.ErrType.None;
            return false;
        }
        #endregion

        #endregion
        #endregion
    }
}
