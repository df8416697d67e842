/*
 * Wraps XmlSerializer to turn objects into XML bytes or files and back, and strips characters that
 * XML does not allow. The four conversion methods catch every exception: byte serialization then
 * gives null, file serialization gives false, and both readers give default(T), which is null for
 * reference types. Callers therefore check these values instead of catching errors.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using System.Text.RegularExpressions;

namespace BRIRODOR.Utility
{
	public class SerializationUtility
	{
        public static byte[] Serialize<T>(T source)
        {
            var serializer = new XmlSerializer(typeof(T));

            using (MemoryStream stream = new MemoryStream())
            {
                try
                {
                    serializer.Serialize(stream, source);
                }
                catch (Exception ex)
                {
                    // A failure gives null rather than a partial array.
                    return null;
                }

                return stream.ToArray();
            }
        }

        public static T DeSerialize<T>(byte[] source)
        {
            var deserialize = new XmlSerializer(typeof(T));

            try
            {
                // A null array makes the MemoryStream constructor throw inside the try, so it also
                // yields default(T).
                return (T)deserialize.Deserialize(new MemoryStream(source));
            }
            catch (Exception ex)
            {
                return default(T);
            }
        }

        public static bool Serialize<T>(T source, string fileName)
        {
            var serializer = new XmlSerializer(typeof(T));

            try
            {
                // FileMode.Create creates the file or overwrites an existing one.
                using (FileStream fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                {
                    serializer.Serialize(fs, source);
                    fs.Close();
                }
            }
            catch (Exception ex)
            {
                return false;
            }

            return true;
        }

        public static T DeSerialize<T>(string fileName)
        {
            var deserialize = new XmlSerializer(typeof(T));

            try
            {
                // FileShare.Read lets other readers open the file meanwhile; a missing file throws
                // inside the try and yields default(T).
                using (FileStream fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read))
                {
                    T result = (T)deserialize.Deserialize(fs);
                    fs.Close();
                    
                    return result;
                }
            }
            catch (Exception ex)
            {
                return default(T);
            }
        }

        #region InvalidXML

        public static string RemoveInvalidXmlChars(string input)
        {
            return new string(input
                    .Where(value =>
                        (value >= 0x0020 && value <= 0xD7FF) ||
                        (value >= 0xE000 && value <= 0xFFFD) ||
                        value == 0x0009 ||
                        value == 0x000A ||
                        value == 0x000D
                    ).ToArray());
        }

        /// <summary>
        /// Removes unwanted XML characters from the given string so that the result is a valid XML literal.
        /// </summary>
        /// <returns>The input string with any bad XML characters removed, or the input itself if the cleaning fails.</returns>
        public static string CleanInvalidXmlChars(string text)
        {
            try
            {
                // From xml spec valid chars: 
                // #x9 | #xA | #xD | [#x20-#xD7FF] | [#xE000-#xFFFD] | [#x10000-#x10FFFF]     
                // any Unicode character, excluding the surrogate blocks, FFFE, and FFFF. 
                const string RegularExpression = @"[^\x09\x0A\x0D\x20-\uD7FF\uE000-\uFFFD\u10000-\u10FFFF]";
                // On any exception, such as a null text, the error is logged and the input comes
                // back unchanged.
                return Regex.Replace(text, RegularExpression, "");
            }
            catch (Exception ex) { Log.This.LogError("CleanInvalicXmlChars", ex.Message); return text; }
        }

        #endregion
	}
}
