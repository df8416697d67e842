using System;
using System.IO;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// The error log beside the program (errors.log), in the line format of mdlMain.WriteLog.
    /// </summary>
    public class Log
    {
        public static readonly Log This = new Log();
        private static readonly object fileLock = new object();

        public void LogError(string source, string msg)
        {
            try
            {
                lock (fileLock)
                    File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "errors.log"),
                        string.Format("{0:yyyy.MM.dd HH:mm:ss} - {1}: {2}\r\n", DateTime.Now, source, msg));
            }
            catch (IOException) { }
            catch (UnauthorizedAccessException) { }
        }
    }
}
