/*
 * Finds, seeds, backs up and recovers one named XML config file kept in a per-user application
 * data folder. The first time UserConfigPath is read it creates the folder if needed, and when the
 * file is missing it copies it from an older per-user location or from the machine-wide copy found
 * by CommonConfigPath. CreateBackup and CheckFile then work on that path: CheckFile parses the
 * file and, if it is broken, restores the backup. Found paths are cached in fields, and every
 * failure is shown to the user in a message box instead of being thrown.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Xml;

namespace BRIRODOR.Utility
{
    public class ConfigMaintenance_Base
    {
        private String configFileName;
        const string BACKUP_SUFFIX = ".backup";
        private string _userConfigPath = null;
        private string _commonConfigPath = null;

        public ConfigMaintenance_Base(String configFileName)
        {
            // This is only a file name; the folders come from UserConfigPath and CommonConfigPath.
            this.configFileName = configFileName;
        }

        #region for user applications
        /// <summary>
        /// call before checkfile if you want to create backup
        /// </summary>
        public void CreateBackup()
        {
            Exception ex;
            // Copies the current user config over any earlier .backup file, so the backup holds
            // whatever was in place at this call; a failure is only shown, not thrown.
            if (!Common.TryCopy(UserConfigPath, UserConfigPath + BACKUP_SUFFIX, out ex))
            {
                MessageBox.Show("Cannot create backup for file '" + UserConfigPath + "'!" + "\r\n\r\n" + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// call to check if config file is ok, if not backup file is used
        /// </summary>
        /// <returns></returns>
        public bool CheckFile()
        {
            Exception ex;
            // A file that is missing and a file that does not parse as XML both fail here and lead
            // to recovery.
            if (checkXml(UserConfigPath, out ex))
            {
                return true;
            }
            return restoreBackup();
        }

        private bool restoreBackup()
        {
            Exception ex = null;
            String reason = null;
            MessageBox.Show(configFileName + " file is corrupted, application will try to recover older version.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            if (!File.Exists(UserConfigPath + BACKUP_SUFFIX))
            {
                reason = "backup file does not exists!";
            }
            else
            {
                // Keeps the broken file under a name ending in a yyyyMMdd_HHmmss timestamp before
                // it is overwritten, so it can be looked at later; if this copy fails, the failure
                // is ignored.
                Common.TryCopy(UserConfigPath, UserConfigPath + ".corrupted_" + DateTime.Now.ToString("yyyyMMdd_HHmmss"));
                if (!Common.TryCopy(UserConfigPath + BACKUP_SUFFIX, UserConfigPath, out ex))
                {
                    reason = "cannot copy backup file!";
                }
                else if (!checkXml(UserConfigPath, out ex))
                {
                    // Deletes a backup that is itself invalid, so a later recovery reports a
                    // missing backup instead of restoring it again.
                    Common.TryKill(UserConfigPath + BACKUP_SUFFIX);
                    reason = "backup file is also corrupted!";
                }
                else
                {
                    return true;
                }
            }
            // ex holds the last failure, from either the copy or the parse, so its message is
            // added here; when the backup is missing, ex is null and only the reason is shown.
            MessageBox.Show("Cannot recover older version of the file, reason: " + reason + (ex != null ? "\r\n\r\n" + ex.Message : ""), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            return false;
        }

        /// <summary>
        /// check if xml file exists and is not corrupted
        /// </summary>
        private bool checkXml(String fPath, out Exception ex)
        {
            XmlDocument doc = new XmlDocument();
            try
            {
                // Load parses the whole file; a missing file, an access error and malformed XML
                // all throw here and are handed back through ex.
                doc.Load(fPath);
            }
            catch (Exception excep)
            {
                ex = excep;
                return false;
            }
            doc = null;
            ex = null;
            return true;
        }

        /// <summary>
        /// gets path to config folder
        /// </summary>
        public static string ConfigDirectory
        {
            get
            {
                // This is the same folder that UserConfigPath puts the user config in.
                return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BRIRODOR Connect");
            }
        }

        /// <summary>
        /// gets full path of user app config file
        /// </summary>
        public String UserConfigPath
        {
            get
            {
                // Only a path that was found is cached; a null result is worked out again on the
                // next read, which also shows the error dialogs again.
                if (_userConfigPath != null)
                {
                    return _userConfigPath;
                }
                String configPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BRIRODOR Connect"), configFileName);
                // check directory
                if (!checkDirectory(configPath))
                {
                    return null;
                }

                // check for config file
                if (!File.Exists(configPath))
                {
                    // When the user file is missing, it is seeded from the copy under the local
                    // (non-roaming) application data folder first, and otherwise from the
                    // machine-wide common config file.
                    String oldAppConf = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "BRIRODOR Connect"), configFileName);
                    if (File.Exists(oldAppConf))
                    {
                        try
                        {
                            File.Copy(oldAppConf, configPath);
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(String.Format("Cannot copy file {0}! {1}", oldAppConf, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return null;
                        }
                    }
                    else
                    {
                        String commonApp = CommonConfigPath;
                        if (commonApp == null)
                        {
                            // No common file exists either, so the path is cached and returned
                            // even though no file is there yet; CheckFile then fails for it and
                            // tries to recover.
                            _userConfigPath = configPath;
                            return _userConfigPath;
                        }
                        try
                        {
                            File.Copy(commonApp, configPath);
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(String.Format("Cannot copy file {0}! {1}", commonApp, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return null;
                        }
                    }
                }

                // finish
                _userConfigPath = configPath;
                return _userConfigPath;

            }
        }

        /// <summary>
        /// gets full path of common app config file
        /// </summary>
        public String CommonConfigPath
        {
            get
            {
                if (_commonConfigPath != null)
                {
                    return _commonConfigPath;
                }
                // The machine-wide copy lives under the common application data folder and is
                // seeded from a file of the same name next to the executable.
                String configPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "BRIRODOR Connect"), configFileName);
                // check directory
                if (!checkDirectory(configPath))
                {
                    return null;
                }

                // check for config file
                if (!File.Exists(configPath))
                {
                    String oldAppConf = Path.Combine(Application.StartupPath, configFileName);
                    if (File.Exists(oldAppConf))
                    {
                        try
                        {
                            File.Copy(oldAppConf, configPath);
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(String.Format("Cannot copy file {0}! {1}", oldAppConf, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return null;
                        }
                    }
                    else
                    {
                        // new project - no common config file yet
                        return null;
                    }
                }
                _commonConfigPath = configPath;
                return _commonConfigPath;

            }
        }

        /// <summary>
        /// check for directory, create if missing
        /// </summary>
        private bool checkDirectory(String path)
        {
            // Works on the folder of the given file path; CreateDirectory also creates any missing
            // parent folders.
            string dirPath = Path.GetDirectoryName(path);
            if (!Directory.Exists(dirPath))
            {
                try
                {
                    Directory.CreateDirectory(dirPath);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(String.Format("Cannot create directory {0}! {1}", dirPath, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
            }
            return true;
        }

        public string GetXmlAttr(String nodeName, String attrName)
        {
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(this.UserConfigPath);
                // nodeName is an XPath relative to the root element. The file is read again on
                // every call, and a missing node or attribute, like a load failure, gives an empty
                // string rather than null.
                return doc.DocumentElement.SelectSingleNode(nodeName).Attributes[attrName].Value;

            }
            catch
            {
                return "";
            }
        }

        #endregion
    }

}
