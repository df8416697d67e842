/*
 * Turns a scanned code into parcel data read from a configured ODBC source, and writes saved
 * parcels and feedback rows back to the databases. GetPrintData.GetData runs in a fixed order: it
 * cuts the scan down to a lookup value, builds a SELECT template with a {0} slot, formats the
 * value for the reference field's type, and reads the first matching row through CheckData.
 * SavePrintData.Save expands each parcel into one record per piece, each with its own allocated
 * parcel number, then updates the parcels table and rewrites the services rows for each record.
 * SaveFeedback.Save and Remove apply every enabled PrintingFeedBack entry through one ODBC
 * connection. Both return true only when each enabled entry succeeded. GetPrintData signals its
 * failures with a null result, and some of those failures also raise the static ErrorOccurred
 * event.
 */
using BRIRODOR;
using BRIRODOR.Utility;
using System;
using System.Collections.Generic;
using System.Text;
using System.Linq;
using System.Data.Odbc;
using System.Globalization;
using BRIRODOR.DB;
using BRIRODOR.DataTypes;
using BRIRODOR.DalveTor.APIServiceData.PublicTools;
using BRIRODOR.Services;
using BRIRODOR.Tours;

namespace BRIRODOR.ScanAndPrint
{
    /// <summary>
    /// Holds no state except the static event. A scan that is too short returns null without
    /// raising ErrorOccurred, so callers must handle null even when no event fired.
    /// </summary>
    public static class GetPrintData
    {
        #region Event handling

        /// <summary>
        /// The sender argument is always null, because onErrorOccurred raises the event from a
        /// static context.
        /// </summary>
        public delegate void ErrorOccurredEventHandler(object sender, ErrorOccurredEventHandler_Argument e);
        
        public class ErrorOccurredEventHandler_Argument
        {
            public enum MessageType { Info, Warning, Error }
            
            public string Message { get; set; }
            public MessageType Type { get; set; }
        }

        public static event ErrorOccurredEventHandler ErrorOccurred;
        /// <summary>
        /// Does nothing when no handler is subscribed, so a failed lookup can stay silent apart
        /// from its null return.
        /// </summary>
        private static void onErrorOccurred(string errorMsg, ErrorOccurredEventHandler_Argument.MessageType messageType)
        {
            if (ErrorOccurred != null)
            {
                ErrorOccurred(null, new ErrorOccurredEventHandler_Argument() { Message = errorMsg, Type = messageType });
            }
        }
        #endregion




        /// <summary>
        /// The expression must be prepared before getSql runs, because client-number matching
        /// inspects it. With forceCOD true, the COD read from the row is kept even if the client
        /// reference was saved before.
        /// </summary>
        public static ParcelData GetData(string scanned, bool forceCOD)
        {
            string expression = prepareScannedExpression(scanned);
            if (expression == null)
            { return null; }

            string sql = getSql(expression);

            if (sql == null)
            { return null; }

            string sqlValue;
            // A numeric reference is parsed with the invariant culture and re-printed. For
            // example, "00123" becomes "123". A value such as "12A" fails to parse and is reported
            // as NoParcelData.
            if (AppSettings.This.ScanAndPrintSettings.DataReadSettings.Printing.ReferenceField.DataType == AppSettings.FDataType.Numeric)
            {
                decimal numValue;
                if (!decimal.TryParse(expression, NumberStyles.Float, CultureInfo.InvariantCulture, out numValue))
                {
                    onErrorOccurred(mdlMain.GetMsg("NoParcelData"), ErrorOccurredEventHandler_Argument.MessageType.Error);
                    return null;
                }
                sqlValue = numValue.ToString(CultureInfo.InvariantCulture);
            }
            else
            { sqlValue = expression.Replace("'", "''"); }

            using (ODBC odbc = new ODBC(AppSettings.This.ScanAndPrintSettings.ODBCSettings))
            {
                using (System.Data.DataTable data = odbc.GetData(string.Format(sql, sqlValue)))
                {
                    // A null table means the read itself failed, which is reported separately from
                    // an empty result that only means no match.
                    if (data == null)
                    {
                        onErrorOccurred("Database Error!", ErrorOccurredEventHandler_Argument.MessageType.Error);
                        return null;
                    }
                    else if (data.Rows.Count == 0)
                    {
                        onErrorOccurred(mdlMain.GetMsg("NoParcelData"), ErrorOccurredEventHandler_Argument.MessageType.Error);
                        return null;
                    }

                    // Only the first row is used, and any further matches are ignored.
                    CheckData checkData = new CheckData(data.Rows[0]);

                    ParcelData result = checkData.GetCheckedParcelData();

                    // When the client reference already exists in parcels, COD is set to 0 unless
                    // the caller forces it. A null result from CheckData is passed through
                    // unchanged.
                    if (result != null && !forceCOD && alreadyScanned(result.ClientRef)) { result.COD = 0; }

                    return result;
                }
            }
        }
        /// <summary>
        /// A null or empty reference counts as not scanned. This check reads the parcels table
        /// through mdlMain.GetDBData rather than the ODBC source, and a failed read (null data)
        /// also counts as not scanned.
        /// </summary>
        private static bool alreadyScanned(string clientRef)
        {
            if (Common.IsNullOrEmpty(clientRef))
            { return false; }

            using (System.Data.DataTable data = mdlMain.GetDBData(
                "SELECT clientref FROM parcels WHERE clientref=" + mdlMain.PrepareCharField(clientRef, 20), true))
            {
                return (data != null && data.Rows.Count > 0);
            }
        }

        /// <summary>
        /// Every ReplaceChars pair is applied in configured order before the window is cut, so
        /// replacements that change the length shift what the window covers. Example: with Start 2
        /// and Length 5, "AB12345XY" yields "12345", while a 6-character scan needs 7 and yields
        /// null. A Length of 0 or less keeps the whole string.
        /// </summary>
        private static string prepareScannedExpression(string scanned)
        {
            if (string.IsNullOrEmpty(scanned))
            { return null; }

            AppSettings.ScannerSettings sSettings = AppSettings.This.ScanAndPrintSettings.ScannerSettigs;
            string result = scanned;

            foreach (AppSettings.ReplaceChars rc in sSettings.ReplaceChars)
            { result = result.Replace(rc.From, rc.To); }

            if (sSettings.Length > 0)
            {
                if (result.Length < sSettings.Start + sSettings.Length)
                { return null; }

                result = result.Substring(sSettings.Start, sSettings.Length);
            }

            return result;
        }

        /// <summary>
        /// Emits one aliased column for every AppSettings.Fields member in enum order, so the row
        /// always has the same set of aliases whatever is configured. The returned text still
        /// contains the {0} slot for GetData to fill.
        /// </summary>
        private static string getSql(string scanned)
        {
            AppSettings.Fields[] fields = Enum.GetValues(typeof(AppSettings.Fields)).Cast<AppSettings.Fields>().ToArray<AppSettings.Fields>();
            AppSettings.SelectParams selectParams = AppSettings.This.ScanAndPrintSettings.DataReadSettings.Printing;
            AppSettings.ClientNrData clientNrData = null;

            if (AppSettings.This.ScanAndPrintSettings.DataReadSettings.ClientNrByMatch)
            {
                // The first ClientNrData with any key found at its Start offset wins. For example,
                // key "HU" with Start 0 matches "HU12345". A key that would run past the end of
                // the scan counts as no match instead of throwing.
                clientNrData = AppSettings.This.ScanAndPrintSettings.DataReadSettings.ClientNrData.FirstOrDefault(p =>
                    p.KeyData != null && p.KeyData.Any<AppSettings.KeyData>(r =>
                        r.Key.Length + r.Start <= scanned.Length ? scanned.Substring(r.Start, r.Key.Length) == r.Key : false));

                if (clientNrData == null)
                {
                    onErrorOccurred("Client number not found in settings!", ErrorOccurredEventHandler_Argument.MessageType.Error);
                    return null;
                }
            }

            StringBuilder sql = new StringBuilder("SELECT ");
            AppSettings.FieldData fData;

            foreach (AppSettings.Fields oneField in fields)
            {
                // FROM_ fields come from the matched client entry when it sets UseFROMAddress, and
                // every other field comes from Printing.Fields. If that entry lacks a FROM_ field,
                // the column falls through to the placeholder branch.
                if (clientNrData != null && clientNrData.UseFROMAddress && clientNrData.Fields != null
                    && oneField.ToString().StartsWith("FROM_"))
                {
                    fData = clientNrData.Fields.FirstOrDefault<AppSettings.FieldData>(p => p.ID == oneField);
                }
                else
                {
                    fData =selectParams.Fields.FirstOrDefault<AppSettings.FieldData>(p => p.ID == oneField);
                }

                if (clientNrData != null && oneField == AppSettings.Fields.CLIENTNR)
                {
                    // A matched client number overrides any configured CLIENTNR source with a
                    // constant literal.
                    sql.Append("('" + clientNrData.ClientNr + "') AS " + AppSettings.This.Aliases[oneField] + ", ");
                }
                else if (fData == null || fData.Source.Trim().Length == 0)
                {
                    // Missing or blank sources still produce their alias: COUNT, COD and WEIGHT
                    // become 0, and every other field becomes ''.
                    if (oneField == AppSettings.Fields.COUNT || oneField == AppSettings.Fields.COD || oneField == AppSettings.Fields.WEIGHT)
                    { sql.Append("0"); }
                    else
                    { sql.Append("''"); }

                    sql.Append(" AS " + AppSettings.This.Aliases[oneField] + ", ");
                    
                }
                else
                {
                    sql.Append("(" + fData.Source + ") AS " + AppSettings.This.Aliases[oneField] + ", ");
                }
            }

            // Trims the ", " left after the final column.
            sql.Length -= 2;

            sql.Append(string.Format(" FROM {0} WHERE {1}",
                selectParams.TableName, selectParams.ReferenceField.Name));

            // Numeric leaves {0} unquoted and Varchar compares with =. Text uses LIKE, so any % or
            // _ in the scanned value act as wildcards.
            switch (selectParams.ReferenceField.DataType)
            {
                case AppSettings.FDataType.Numeric:
                    sql.Append("={0}");
                    break;
                case AppSettings.FDataType.Varchar:
                    sql.Append("='{0}'");
                    break;

                case AppSettings.FDataType.Text:
                    sql.Append(" like '{0}'");
                    break;
            }

            return sql.ToString();
        }
    }

    /// <summary>
    /// Writes the parcel id into a configured field of rows matched by client reference, and Remove
    /// takes it out again. When no entry is enabled, both methods return true without opening a
    /// connection.
    /// </summary>
    public static class SaveFeedback
    {
        public static bool Save(string pclid, string clientRef)
        {
            // ha nincs beállìtás, vagy minden beállítás kikapcsolt akkor kilépünk
            if (AppSettings.This.ScanAndPrintSettings.PrintingFeedBack == null ||
                AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Count() == 0 ||
               !AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Any<AppSettings.UpdateParams>(p => p.Enabled == true)
               )
                return true;

            // Counts the entries that succeeded. The total is compared at the end with the number
            // of enabled entries, and entries already executed are not undone by this method when
            // a later one fails.
            int countOfDone = 0;
            string uPclId, rClientRef;
            // Uses the same argument order as the update call: {0} table, {1} update field, {2}
            // id, {3} reference field, {4} client reference. That is why the columns are ({1},
            // {3}).
            string sqlToSave = "INSERT INTO {0} ({1}, {3}) VALUES ({2}, {4})";
            string sqlToUpdate;
            bool saveResult = false;
            using (ODBC odbc = new ODBC(AppSettings.This.ScanAndPrintSettings.ODBCSettings))
            {
                foreach (var up in AppSettings.This.ScanAndPrintSettings.PrintingFeedBack)
                {
                    if (up.Enabled)
                    {
                        // Each value is prepared by its own field's type, so one entry can pair a
                        // numeric id with a character reference.
                        uPclId = prepareField(pclid, up.UpdateField.DataType);
                        rClientRef = prepareField(clientRef, up.ReferenceField.DataType);
                        sqlToUpdate = generateUpdateSql_ForSave(up.ConcatIfExists, up.UpdateField.DataType, up.ReferenceField.DataType);

                        // A null or zero affected count counts as failure. With InsertIfNecessary,
                        // a reference that has no row then gets a new row holding both values.
                        saveResult = odbc.Execute(String.Format(sqlToUpdate, up.TableName, up.UpdateField.Name, uPclId, up.ReferenceField.Name, rClientRef)) > 0 ;
                        if (!saveResult && up.InsertIfNecessary) saveResult = odbc.Execute(String.Format(sqlToSave, up.TableName, up.UpdateField.Name, uPclId, up.ReferenceField.Name, rClientRef)) > 0;
                        if (saveResult) countOfDone++;
                    }
                }
            }
            return countOfDone == AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Count(p => p.Enabled == true);
        }
       
        /// <summary>
        /// With ConcatIfExists on a character field, the id is appended to a comma list: existing
        /// "A1" plus "B2" gives "A1,B2", and NULL gives "B2". Saving the same id twice appends it
        /// twice. Numeric fields, or ConcatIfExists off, simply overwrite. A Text field is cast to
        /// nvarchar(255) before concatenating.
        /// </summary>
        private static string generateUpdateSql_ForSave(bool concatIfExists, AppSettings.FDataType uFDT, AppSettings.FDataType rFDT)
        {
            StringBuilder sql = new StringBuilder("UPDATE {0} SET {1}=");

            if (concatIfExists && uFDT != AppSettings.FDataType.Numeric)
            {
                if (uFDT == AppSettings.FDataType.Varchar)
                    sql.Append("(CASE WHEN {1} IS NULL THEN {2} ELSE {1}+','+{2} END)");
                else if (uFDT == AppSettings.FDataType.Text)
                    sql.Append("(CASE WHEN {1} IS NULL THEN {2} ELSE CAST({1} AS nvarchar(255))+','+{2} END)");
            }
            else
                sql.Append("{2}");

            sql.Append(" WHERE {3}");
            // {4} arrives already prepared by prepareField. A Text reference is matched with LIKE,
            // and any other type with =.
            if (rFDT == AppSettings.FDataType.Text)
                sql.Append(" LIKE ");
            else sql.Append("=");
            sql.Append("{4}");


           return sql.ToString();
        }

        /// <summary>
        /// Reverses the concatenation. An exact match becomes NULL; otherwise ",id" is removed and
        /// then "id,". Example: removing "B2" from "A1,B2,C3" gives "A1,C3", and removing "A1" from
        /// "A1,B2" leaves "B2". Without concatenation, or for numeric fields, the field is set to
        /// null.
        /// </summary>
        private static string generateUpdateSql_ForRemove(bool concatIfExists, AppSettings.FDataType uFDT, AppSettings.FDataType rFDT)
        {
            StringBuilder sql = new StringBuilder("UPDATE {0} SET {1}=");

            if (concatIfExists && uFDT != AppSettings.FDataType.Numeric)
            {
                if (uFDT == AppSettings.FDataType.Varchar)
                    sql.Append("(CASE WHEN {1}={2} THEN NULL ELSE replace(replace({1}, ','+{2}, ''), {2}+',', '') END)");
                else if ( uFDT == AppSettings.FDataType.Text)
                    sql.Append("(CASE WHEN CAST({1} AS nvarchar(255)) LIKE {2} THEN NULL ELSE replace(replace(CAST({1} AS nvarchar(255)), ','+{2}, ''), {2}+',', '') END)");
            }
            else
                sql.Append("null");

            sql.Append(" WHERE {3}");
            if (rFDT == AppSettings.FDataType.Text)
                sql.Append(" LIKE ");
            else sql.Append("=");
            sql.Append("{4}");

            return sql.ToString();
        }

        private static string generateRemoveSql_ForRemove(AppSettings.FDataType uFDT, AppSettings.FDataType rFDT)
        {
            // Its slots differ from the update templates: {1} is the reference field, {2} the
            // client reference and {3} the update field. A row is deleted only once its update
            // field is NULL.
            StringBuilder sql = new StringBuilder("DELETE FROM {0} WHERE {1}");

            if (rFDT == AppSettings.FDataType.Text)
                sql.Append(" LIKE ");
            else sql.Append("=");
            sql.Append("{2} AND {3} IS NULL");

            return sql.ToString();
        }
      
        /// <summary>
        /// Numeric values go through ODBC.PrepareNumField, and both Varchar and Text go through
        /// PrepareCharField. The result is pasted directly into the SQL text.
        /// </summary>
        private static string prepareField(object value, AppSettings.FDataType dataType)
        {
           
            if (dataType == AppSettings.FDataType.Numeric)
            { return ODBC.PrepareNumField(value); }
            else
            { return ODBC.PrepareCharField(value); }                
        }

        /// <summary>
        /// Gating and success counting mirror Save: true means every enabled entry succeeded.
        /// </summary>
        public static bool Remove(string pclid, string clientRef)
        {
            // ha nincs beállìtás, vagy minden beállítás kikapcsolt akkor kilépünk
            if (AppSettings.This.ScanAndPrintSettings.PrintingFeedBack == null ||
                AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Count() == 0 ||
               !AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Any<AppSettings.UpdateParams>(p => p.Enabled == true)
               )
                return true;
           
            int countOfDone = 0; 
            string uPclId, rClientRef,sqlToRemove;
            bool removeResult = false;

            using (ODBC odbc = new ODBC(AppSettings.This.ScanAndPrintSettings.ODBCSettings))
            {
                foreach (var up in AppSettings.This.ScanAndPrintSettings.PrintingFeedBack)
                {
                    if (up.Enabled)
                    {
                        uPclId = prepareField(pclid, up.UpdateField.DataType);
                        rClientRef = prepareField(clientRef, up.ReferenceField.DataType);
                        sqlToRemove = generateUpdateSql_ForRemove(up.ConcatIfExists, up.UpdateField.DataType, up.ReferenceField.DataType);

                        removeResult = odbc.Execute(string.Format(sqlToRemove, up.TableName, up.UpdateField.Name, uPclId, up.ReferenceField.Name, rClientRef)) > 0;

                        if (removeResult && up.RemoveIfEmpty)
                        {
                            string sqlToDelete = generateRemoveSql_ForRemove(up.UpdateField.DataType, up.ReferenceField.DataType);
                            // HasValue replaces the update's outcome, so a delete that removes
                            // zero rows still counts as success, e.g. when other ids remain in the
                            // list. Only a null result fails.
                            removeResult = odbc.Execute(string.Format(sqlToDelete, up.TableName, up.ReferenceField.Name, rClientRef, up.UpdateField.Name)).HasValue;
                        }
                        if (removeResult) countOfDone++;
                    }
                }
            }
            return countOfDone == AppSettings.This.ScanAndPrintSettings.PrintingFeedBack.Count(p => p.Enabled == true);
        }
    }

    /// <summary>
    /// Save first expands and numbers the records in multiple and then writes them with storeInDB.
    /// savedData is assigned only when both steps succeed.
    /// </summary>
    public static class SavePrintData
    {
        /// <summary>
        /// ParcelNumberRange_Error means number allocation failed before anything was written, and
        /// Save_Error means at least one database write failed.
        /// </summary>
        public enum ErrType { None, ParcelNumberRange_Error, Save_Error }

        public static bool Save(BRIRODOR.DataTypes.ParcelData pData, bool printed, out List<BRIRODOR.DataTypes.ParcelData> savedData, out ErrType errType)
        {
            // Wraps the single parcel in a list, so the list overload's rules apply unchanged.
            return Save(new List<ParcelData> { pData }, printed, out savedData, out errType);
        }
        public static bool Save(List<BRIRODOR.DataTypes.ParcelData> pDataList, bool printed, out List<BRIRODOR.DataTypes.ParcelData> savedData, out ErrType errType)
        {
            savedData = null;
            errType = ErrType.None;
            if (pDataList == null)
            { return false; }

            List<BRIRODOR.DataTypes.ParcelData> preSaved = multiple(pDataList);
            if (preSaved == null)
            {
                errType = ErrType.ParcelNumberRange_Error;
                return false;
            }

            // Numbers allocated by multiple are not released here when storing fails.
            if (!storeInDB(preSaved, printed))
            {
                errType = ErrType.Save_Error;
                return false;
            }

            savedData = preSaved;

            return true;
        }

        /// <summary>
        /// Returns only a trimmed, digits-only value, because it is written into the SQL unquoted.
        /// For example, " 12 " gives "12", while "12/A" or a blank value gives null.
        /// </summary>
        private static string houseNumberOrNull(string houseNumber)
        {
            if (string.IsNullOrWhiteSpace(houseNumber) || !houseNumber.Trim().All(char.IsDigit))
            { return null; }

            return houseNumber.Trim();
        }

        /// <summary>
        /// Issues one UPDATE per record keyed on parcelnr and keeps going after a failure, so every
        /// record is attempted. The result is false if any record fails, and services are rewritten
        /// only for records whose update succeeded.
        /// </summary>
        private static bool storeInDB(List<ParcelData> pDataList, bool printed)
        {
            bool result = true;
            bool isEchopack;
            StringBuilder sql;

            foreach (ParcelData pd in pDataList)
            {
                // Any service with SID 2 or 3 sets this flag. The flag forces the printed column
                // and switches the email to the sender's.
                isEchopack = pd.Services != null && pd.Services.FirstOrDefault<ServiceData>(p => p.SID == 2 || p.SID == 3) != null;

                sql = new StringBuilder("UPDATE parcels SET ");
                sql.Append("from_name=" + mdlMain.PrepareCharField(pd.Sender.Name, 255) + ",");

                // When neither house-number field is set, the street text is split by
                // AddressTool.GetAddress and written back onto the record, so savedData also holds
                // the split address.
                if (string.IsNullOrWhiteSpace(pd.Sender.HouseNumber) && string.IsNullOrWhiteSpace(pd.Sender.HouseNumberInfo))
                {
                    Address addr = AddressTool.GetAddress(pd.Sender.Address);
                    pd.Sender.Address = addr.StreetName;
                    pd.Sender.HouseNumber = addr.HouseNumber;
                    pd.Sender.HouseNumberInfo = addr.HouseNumberInfo;
                }

                sql.Append("from_address=" + mdlMain.PrepareCharField(pd.Sender.Address, 255) + ",");
                sql.Append("from_housenumber=" + mdlMain.NZ(houseNumberOrNull(pd.Sender.HouseNumber), "Null") + ",");
                sql.Append("from_housenumberinfo=" + mdlMain.PrepareCharField(pd.Sender.HouseNumberInfo, 255) + ",");

                sql.Append("from_zip=" + mdlMain.PrepareCharField(pd.Sender.ZipCode, 20) + ",");
                sql.Append("from_city=" + mdlMain.PrepareCharField(pd.Sender.City, 255) + ",");
                sql.Append("from_country=" + mdlMain.PrepareCharField(pd.Sender.Country.GetFullName("EN"), 255) + ",");
                sql.Append("from_contact=" + mdlMain.PrepareCharField(pd.Sender.Contact, 255) + ",");
                sql.Append("from_phone=" + mdlMain.PrepareCharField(pd.Sender.Phone, 255) + ",");

                sql.Append("to_name=" + mdlMain.PrepareCharField(pd.Consignee.Name, 255) + ",");

                if (string.IsNullOrWhiteSpace(pd.Consignee.HouseNumber) && string.IsNullOrWhiteSpace(pd.Consignee.HouseNumberInfo))
                {
                    Address addr = AddressTool.GetAddress(pd.Consignee.Address);
                    pd.Consignee.Address = addr.StreetName;
                    pd.Consignee.HouseNumber = addr.HouseNumber;
                    pd.Consignee.HouseNumberInfo = addr.HouseNumberInfo;
                }

                sql.Append("to_address=" + mdlMain.PrepareCharField(pd.Consignee.Address, 255) + ",");
                sql.Append("to_housenumber=" + mdlMain.NZ(houseNumberOrNull(pd.Consignee.HouseNumber), "Null") + ",");  
                sql.Append("to_housenumberinfo=" + mdlMain.PrepareCharField(pd.Consignee.HouseNumberInfo, 255) + ",");

                sql.Append("to_zip=" + mdlMain.PrepareCharField(pd.Consignee.ZipCode, 20) + ",");
                sql.Append("to_city=" + mdlMain.PrepareCharField(pd.Consignee.City, 255) + ",");
                sql.Append("to_country=" + mdlMain.PrepareCharField(pd.Consignee.Country.GetFullName("EN"), 255) + ",");
                sql.Append("to_contact=" + mdlMain.PrepareCharField(pd.Consignee.Contact, 255) + ",");
                sql.Append("to_phone=" + mdlMain.PrepareCharField(pd.Consignee.Phone, 255) + ",");

                sql.Append("cod=" + ODBC.PrepareNumField(pd.COD) + ",");
                sql.Append("codref=" + mdlMain.PrepareCharField(pd.CODRef, 255) + ",");
                sql.Append("curr=" + mdlMain.PrepareCharField(pd.Curr, 5) + ",");
                sql.Append("firstpnr=" + mdlMain.PrepareCharField(pd.ConsignmentID, 11) + ",");
                sql.Append("nr=" + ODBC.PrepareNumField(pd.Nr) + ",");
                sql.Append("pcount=" + ODBC.PrepareNumField(pd.Count) + ",");
                sql.Append("info=" + mdlMain.PrepareCharField(pd.Content, 1000) + ",");
                sql.Append("depo=" + mdlMain.PrepareCharField(pd.Depo != null ? pd.Depo : "", 5) + ",");
                sql.Append("sortinginfo=" + mdlMain.PrepareCharField(pd.SortingInfo != null ? pd.SortingInfo : "", 5) + ",");
                sql.Append("b2c=" + (ToursUtil.This.GetB2CChar(pd.ClientNr) == "C" ? "1" : "0") + ",");
                sql.Append("driver=" + mdlMain.PrepareCharField(pd.Driver, 5) + ",");
                sql.Append("weight=" + ODBC.PrepareNumField(pd.Weight) + ",");
                sql.Append("pcname=" + mdlMain.PrepareCharField(Environment.MachineName, 50) + ",");
                // Both imported and printed take their time from pd.Imported, not from the moment
                // of saving.
                sql.Append("imported='" + pd.Imported.ToString("yyyy.MM.dd-HH:mm:ss") + "',");
                if (printed || isEchopack)
                { sql.Append("printed='" + pd.Imported.ToString("yyyy.MM.dd-HH:mm:ss") + "',"); }

                // For pieces after the first, a leading "DNRET" (in any case) is cut off. A
                // reference of "DNRET123" is stored as "123" on piece 2, while piece 1 keeps
                // "DNRET123".
                if (pd.Nr > 1 && !Common.IsNullOrEmpty(pd.ClientRef) && pd.ClientRef.ToUpper().StartsWith("DNRET"))
                { sql.Append("clientref=" + mdlMain.PrepareCharField(pd.ClientRef.Substring(5), 50) + ","); }
                else
                { sql.Append("clientref=" + mdlMain.PrepareCharField(pd.ClientRef, 50) + ","); }

                if (isEchopack)
                { sql.Append("email=" + mdlMain.PrepareCharField(pd.Sender.Email, 255)); }
                else
                { sql.Append("email=" + mdlMain.PrepareCharField(pd.Consignee.Email, 255)); }

                sql.Append(" WHERE parcelnr=" + mdlMain.PrepareCharField(pd.PclID, 11));

                // Exactly one affected row is required: zero (no such parcelnr) or more than one
                // marks the save as failed.
                if (mdlMain.ExecOnDB(sql.ToString()) == 1)
                { result = storeServicesInDB(pd) && result; }
                else
                { result = false; }
            }

            return result;
        }
        /// <summary>
        /// Rewrites the services as a full replace: every existing row for the parcel is deleted
        /// first. A parcel with no services ends up with none, and a -1 from the delete aborts.
        /// </summary>
        private static bool storeServicesInDB(ParcelData pData_Record)
        {
            if (pData_Record == null) return true;

            if (mdlMain.ExecOnDB("DELETE FROM services WHERE parcelnr=" + mdlMain.PrepareCharField(pData_Record.PclID, 11)) == -1)
                return false;

            if (pData_Record.Services == null || pData_Record.Services.Count == 0) return true;

            string selectFormat = "SELECT '{0}', {1}, {2} ";
            List<string> selects = new List<string>();

            // Some services override others: SID 5 is kept only if neither 6 nor 7 is present, and
            // 6 only if 7 is absent. With 5, 6 and 7 together, only 7 is written; with 5 and 6,
            // only 6.
            for (int i = 0; i < pData_Record.Services.Count; i++)
            {
                if (pData_Record.Services[i].SID == 5)
                {
                    if (pData_Record.Services.FirstOrDefault(p => p.SID == 6) == null &&
                        pData_Record.Services.FirstOrDefault(p => p.SID == 7) == null)
                    {
                        selects.Add(string.Format(selectFormat, pData_Record.PclID, pData_Record.Services[i].SID, mdlMain.PrepareCharField(pData_Record.Services[i].Params, 255)));
                    }
                }
                else if (pData_Record.Services[i].SID == 6)
                {
                    if (pData_Record.Services.FirstOrDefault(p => p.SID == 7) == null)
                    {
                        selects.Add(string.Format(selectFormat, pData_Record.PclID, pData_Record.Services[i].SID, mdlMain.PrepareCharField(pData_Record.Services[i].Params, 255)));
                    }
                }
                else
                {
                    selects.Add(string.Format(selectFormat, pData_Record.PclID, pData_Record.Services[i].SID, mdlMain.PrepareCharField(pData_Record.Services[i].Params, 255)));
                }
                // For SIDs 9 and 12 to 15, an extra row with serviceid 99 carries the service's
                // GLOID, alongside the service's own row.
                switch (pData_Record.Services[i].SID)
                {
                    case 9:
                    case 12:
                    case 13:
                    case 14:
                    case 15:
                        selects.Add(string.Format(selectFormat, pData_Record.PclID, 99, mdlMain.PrepareCharField(pData_Record.Services[i].GLOID, 255)));
                        break;
                }
            }

            if (selects.Count == 0) return true;

            // Sends one INSERT fed by SELECTs joined with UNION ALL, e.g. "SELECT 'P1', 3, ...
            // UNION ALL SELECT 'P1', 99, ...". It succeeds only if some rows are inserted.
            return mdlMain.ExecOnDB("INSERT INTO services (parcelnr, serviceid, info) " + StringUtils.ToString(selects, " UNION ALL "), true) > 0;
        }
        /// <summary>
        /// Allocates Count parcel numbers per input parcel and builds one record per piece. For
        /// example, Count 3 with numbers A, B, C gives pieces Nr 1 to 3 with PclIDs A, B and C, all
        /// with ConsignmentID A. If any allocation fails, numbers already taken in this call are
        /// freed and the method returns null.
        /// </summary>
        private static List<ParcelData> multiple(List<ParcelData> pDataList)
        {
            if (pDataList == null) return null;

            List<ParcelData> result = new List<ParcelData>();
            string[] pclIDs;
            List<string> used = new List<string>();

            foreach (ParcelData pd in pDataList)
            {
                pclIDs = mdlMain.GetParcelNrs(pd.ClientNr, pd.Sender.Country.CtrCode, pd.Consignee.Country.CtrCode, (double)pd.COD, pd.Count, pd.IsEchoPack);

                if (pclIDs == null)
                {
                    if (used.Count > 0)
                    { mdlMain.DeleteAndFreeParcelNr(null, StringUtils.ToString(used, " "), "ScanAndPrint, multiple"); }

                    return null;
                }

                // Tracks every number handed out so far, so that a later failure can free them all
                // in one call.
                used.AddRange(pclIDs);

                for (int i = 1; i <= pd.Count; i++)
                {
                    // Sender and Consignee are cloned per piece, so the address splitting
                    // storeInDB does on one piece cannot change another.
                    ParcelData tmp = new ParcelData()
                    {
                        PclID = pclIDs[i - 1],
                        ConsignmentID = pclIDs[0],
                        ClientNr = pd.ClientNr,
                        Sender = pd.Sender.Clone(),
                        Consignee = pd.Consignee.Clone(),
                        Count = pd.Count,
                        Nr = i,
                        Content = pd.Content,
                        ClientRef = pd.ClientRef,
                        Depo = pd.Depo,
                        SortingInfo = pd.SortingInfo,
                        B2C = pd.B2C,
                        Driver = pd.Driver,
                        Weight = pd.Weight,
                        Services = cloneServices(pd.Services, i),
                        Imported = pd.Imported
                    };

                    // COD and CODRef go only onto piece 1, while Curr is copied to every piece, so
                    // the COD amount is stored once per consignment.
                    if (i == 1)
                    {
                        tmp.COD = pd.COD;
                        tmp.CODRef = pd.CODRef;
                        tmp.Curr = pd.Curr;
                    }
                    else
                    { tmp.Curr = pd.Curr; }

                    result.Add(tmp);
                }
            }

            return result;
        }
        /// <summary>
        /// Piece 1 receives clones of every service. Later pieces drop any service
        /// ServicesUtil.SvcIsOnlyToFirst reports true for, and a null list stays null.
        /// </summary>
        private static List<ServiceData> cloneServices(List<ServiceData> sourceServices, int nr)
        {
            if (sourceServices == null) return null;

            List<ServiceData> result = new List<ServiceData>();

            foreach (ServiceData sd in sourceServices)
            {
                if (nr == 1 || !ServicesUtil.SvcIsOnlyToFirst(sd.SID))
                    result.Add(sd.Clone());
            }

            return result;
        }
    }
}
