/*
 * Saves an object as gzip-compressed UTF-8 JSON in a file, and reads such data back from a file or
 * from a byte array, using Newtonsoft.Json for the conversion. On failure each method returns
 * false or default(T), or, when throwException is set, throws the caught exception again. What
 * CompressJson writes is the format both DeCompressJson overloads read.
 */
using Newtonsoft.Json;
using System;
using System.IO;
using System.IO.Compression;
using System.Text;

namespace BRIRODOR.Utility
{
    public static class CompressionExtension
    {
        public static bool CompressJson<T>(T instance, String path, bool throwException = false)
        {

            // A null instance writes nothing and returns false, whatever throwException is.
            if (instance != null)
            {
                try
                {
                    byte[] data = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(instance));
                    // File.Create replaces any existing file. The GZipStream is disposed before
                    // the FileStream, which writes the last compressed block and the gzip trailer
                    // while the file is still open.
                    using (FileStream fs = File.Create(path))
                    using (GZipStream stream = new GZipStream(fs, CompressionMode.Compress))
                    {
                        stream.Write(data, 0, data.Length);
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    if (throwException)
                    {
                        throw ex;
                    }
                }
            }
            return false;
        }

        public static T DeCompressJson<T>(String path, bool throwException = false) 
        {
            try
            {
                // FileMode.Open fails if the file is missing. The reader detects the text encoding
                // and defaults to UTF-8, which matches what CompressJson writes.
                using (FileStream fs = File.Open(path, FileMode.Open))
                using (GZipStream stream = new GZipStream(fs, CompressionMode.Decompress))
                using (StreamReader sr = new StreamReader(stream))
                {
                    return JsonConvert.DeserializeObject<T>(sr.ReadToEnd());
                }
            }
            catch (Exception ex)
            {
                if (throwException)
                {
                    throw ex;
                }
                // With throwException off, a missing file, bad gzip data and invalid JSON all give
                // default(T), for example null for a class, which looks the same as stored JSON
                // null.
                return default(T);
            }
        }

        /// <summary>
        /// Works like the file overload but on gzip bytes already in memory; a null array throws in
        /// the MemoryStream constructor and goes down the same error path.
        /// </summary>
        public static T DeCompressJson<T>(this byte[] data, bool throwException = false)
        {
            try
            {
                using (MemoryStream memStr = new MemoryStream(data))
                using (GZipStream stream = new GZipStream(memStr, CompressionMode.Decompress))
                using (StreamReader sr = new StreamReader(stream))
                {
                    return JsonConvert.DeserializeObject<T>(sr.ReadToEnd());
                }
            }
            catch (Exception ex)
            {
                if (throwException)
                {
                    throw ex;
                }
                return default(T);
            }
        }
    }
}
