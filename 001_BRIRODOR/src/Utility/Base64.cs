/*
 * Converts text to and from Base64 through its UTF-8 bytes.
 */
using System;
using System.Text;

namespace BRIRODOR.Utility
{
    public static class Base64
    {
        public static string Encode(string data)
        {
            // Null or empty input is returned as it is, without encoding.
            if (String.IsNullOrEmpty(data))
            {
                return data;
            }
            byte[] bData;
            bData = System.Text.Encoding.UTF8.GetBytes(data);
            try
            {
                return Convert.ToBase64String(bData);
            }
            catch (Exception)
            {
                return null;
            }
        }

        public static string Decode(string data)
        {
            try
            {
                byte[] bData;
                bData = Convert.FromBase64String(data);
                return Encoding.UTF8.GetString(bData);
            }
            catch (Exception ex)
            {
                // Any decode failure, such as input that is not valid Base64, is thrown again as a
                // plain Exception with the method name put before the original message; the
                // original exception is not kept as the inner exception.
                throw new Exception("Error in base64Decode" + ex.Message);
            }
        }
    }
}
