/*
 * Splits a typed mobile number into its country's area code, an operator code and the remaining
 * digits, using the country's SMS entry in ServicesUtil's loaded data. TryParse removes separators
 * and any international prefix, then builds candidate local forms and accepts the first one that
 * starts with one of the country's ';'-separated operator codes and leaves 6 or 7 digits. Failures
 * report why through ErrType.
 */
using System.Collections.Generic;
using System.Linq;

namespace BRIRODOR.Services
{
    /// <summary>
    /// A mobile number checked against the SMS area and operator codes of its country in
    /// services.xml: "+" AreaCode OperatorCode Nr, where Nr has 6 or 7 digits.
    /// </summary>
    public class SMSNumber
    {
        public enum ErrType
        {
            None,
            MissingText,
            LongText,
            InvalidCountry,
            InvalidNumber
        }

        private string areaCode;

        public string OperatorCode { get; private set; }

        public string Nr { get; private set; }

        public override string ToString()
        {
            return "+" + areaCode + OperatorCode + Nr;
        }

        public static bool TryParse(string ctr, string text, out SMSNumber result)
        {
            ErrType errType;
            return TryParse(ctr, text, out result, out errType);
        }

        /// <summary>
        /// Accepts "+36 30 123-4567", "0036301234567", "36301234567", "06301234567",
        /// "0301234567" or "301234567" for HU; spaces, '-', '/', '(', ')' and '.' are ignored.
        /// </summary>
        public static bool TryParse(string ctr, string text, out SMSNumber result, out ErrType errType)
        {
            result = null;
            if (string.IsNullOrWhiteSpace(text))
            {
                errType = ErrType.MissingText;
                return false;
            }

            string s = new string(text.Where(c => " -/().".IndexOf(c) < 0).ToArray());
            // For example, "0036301234567" becomes "36301234567", so s starts with the area code.
            bool intl = s.StartsWith("+") || s.StartsWith("00");
            s = s.StartsWith("+") ? s.Substring(1) : intl ? s.Substring(2) : s;
            if (s.Length > 15)
            {
                errType = ErrType.LongText;
                return false;
            }
            if (s.Length == 0 || s.Any(c => c < '0' || c > '9'))
            {
                errType = ErrType.InvalidNumber;
                return false;
            }

            SMSItem sms = ServicesUtil.Instance.Data.SMS?.FirstOrDefault(i => i.CtrCode == ctr);
            if (sms == null)
            {
                errType = ErrType.InvalidCountry;
                return false;
            }

            // For example, with area code 36 and operator code 30, "06301234567" yields
            // "06301234567", "6301234567" and "301234567", and only the last one leaves 7 digits
            // after 30, so Nr is "1234567".
            var local = new List<string>();
            if (s.StartsWith(sms.AreaCode))
                local.Add(s.Substring(sms.AreaCode.Length));
            // An international number is tried only without its area code, while a national one is
            // also tried as typed and without a leading 0 or 06.
            if (!intl)
            {
                local.Add(s);
                if (s.StartsWith("0"))
                    local.Add(s.Substring(1));
                if (s.StartsWith("06"))
                    local.Add(s.Substring(2));
            }

            foreach (string l in local)
            {
                // This takes the first operator code in file order, and empty entries from stray
                // ';' are skipped.
                string op = sms.OpCodes.Split(';').FirstOrDefault(o => o.Length > 0 && l.StartsWith(o) && l.Length - o.Length >= 6 && l.Length - o.Length <= 7);
                if (op != null)
                {
                    result = new SMSNumber { areaCode = sms.AreaCode, OperatorCode = op, Nr = l.Substring(op.Length) };
                    errType = ErrType.None;
                    return true;
                }
            }

            errType = ErrType.InvalidNumber;
            return false;
        }
    }
}
