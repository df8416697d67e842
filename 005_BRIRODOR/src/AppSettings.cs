/*
 * Holds the program's user settings as one shared object that XmlSerializer writes to and reads
 * from the file named by ConfigMaintenance_Ext.This.UserConfigPath. The nested types form the tree
 * that becomes the XML: properties marked XmlAttribute turn into attributes, other public
 * read-write properties into child elements, and XmlIgnore members are left out, so property names
 * are the stored names. LoadSettings swaps in a new static instance that This returns, falling
 * back to loadDefaultSettings when the file is missing or unreadable, and SaveSettings writes that
 * static instance back. A reference taken before LoadSettings still points at the old object, so
 * callers should read This again afterwards.
 */
using System.ComponentModel;
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Xml.Serialization;
using BRIRODOR.Utility;
namespace BRIRODOR
{
    public class AppSettings
    {
        /// <summary>
        /// Starts as an empty instance from the protected constructor, so This is never null;
        /// ScanAndPrintSettings, SendEmails and EKAERSettings stay null on it until LoadSettings
        /// either replaces it with the deserialized object or fills it through loadDefaultSettings.
        /// </summary>
        private static AppSettings selfInstance = new AppSettings();

        /// <summary>
        /// Root of the scan-and-print part of the file; Enabled is an attribute of this element and
        /// every other property is written as a child element.
        /// </summary>
        public class ScanAndPrintSettings_Type
        {
            [XmlAttribute]
            public bool Enabled
            {
                get; set;
            }
            public ODBCSettings ODBCSettings
            {
                get; set;
            }
            public DataReadSettings DataReadSettings
            {
                get; set;
            }
            public UpdateParams[] PrintingFeedBack
            {
                get; set;
            }
            /// <summary>
            /// The element name comes from this property name as spelled, so renaming it would
            /// leave existing files unable to fill it.
            /// </summary>
            public ScannerSettings ScannerSettigs
            {
                get; set;
            }
        }

        public class ODBCSettings
        {
            [XmlAttribute]
            public string ConnectionString
            {
                get; set;
            }
            [XmlAttribute]
            public string UserName
            {
                get; set;
            }
            [XmlAttribute]
            public string Password
            {
                get; set;
            }
        }

        public class DataReadSettings
        {
            [XmlAttribute]
            public bool ClientNrByMatch
            {
                get; set;
            }
            public ClientNrData[] ClientNrData
            {
                get; set;
            }
            public SelectParams Printing
            {
                get; set;
            }
        }

        public class ClientNrData
        {
            [XmlAttribute]
            public string ClientNr
            {
                get; set;
            }
            public KeyData[] KeyData
            {
                get; set;
            }
            [XmlAttribute]
            public bool UseFROMAddress
            {
                get; set;
            }
            public FieldData[] Fields
            {
                get; set;
            }
        }

        public class KeyData
        {
            [XmlAttribute]
            public string Key
            {
                get; set;
            }
            [XmlAttribute]
            public int Start
            {
                get; set;
            }
        }

        /// <summary>
        /// Entry of PrintingFeedBack; the four flags are plain booleans that stay false when their
        /// attribute is absent from the file.
        /// </summary>
        public class UpdateParams
        {
            [XmlAttribute]
            public bool Enabled
            {
                get; set;
            }
            [XmlAttribute]
            public bool InsertIfNecessary
            {
                get; set;
            }
            [XmlAttribute]
            public bool ConcatIfExists
            {
                get; set;
            }
            [XmlAttribute]
            public bool RemoveIfEmpty
            {
                get; set;
            }
            [XmlAttribute]
            public string TableName
            {
                get; set;
            }
            public FieldType UpdateField
            {
                get; set;
            }
            public FieldType ReferenceField
            {
                get; set;
            }
        }

        public class FieldType
        {
            [XmlAttribute]
            public string Name
            {
                get; set;
            }
            /// <summary>
            /// Written by FDataType member name, so renaming a member makes stored files fail to
            /// deserialize, which LoadSettings then handles by falling back to defaults.
            /// </summary>
            [XmlAttribute]
            public FDataType DataType
            {
                get; set;
            }
        }

        public class ScannerSettings
        {
            [XmlAttribute]
            public int Start
            {
                get; set;
            }
            [XmlAttribute]
            public int Length
            {
                get; set;
            }
            public ReplaceChars[] ReplaceChars
            {
                get; set;
            }
        }

        public class ReplaceChars
        {
            [XmlAttribute]
            public char From
            {
                get; set;
            }
            [XmlAttribute]
            public char To
            {
                get; set;
            }
        }

        public class SelectParams
        {
            [XmlAttribute]
            public string TableName
            {
                get; set;
            }
            public FieldType ReferenceField
            {
                get; set;
            }
            public FieldData[] Fields
            {
                get; set;
            }
        }

        

        /// <summary>
        /// ID is stored by its Fields member name and Source as free text; the defaults leave every
        /// Source empty.
        /// </summary>
        public class FieldData
        {
            [XmlAttribute]
            public Fields ID
            {
                get; set;
            }
            [XmlAttribute]
            public string Source
            {
                get; set;
            }
        }
        /// <summary>
        /// A named e-mail profile whose setters raise PropertyChanged only when the new value
        /// differs, so assigning the value already held raises nothing; profiles sort by ID through
        /// IComparable.
        /// </summary>
        public class SmtpSettings_Type : INotifyPropertyChanged, IComparable
        {
            public event PropertyChangedEventHandler PropertyChanged;

            /// <summary>
            /// Skips raising when no handler is attached.
            /// </summary>
            private void onPropertyChanged(string propertyName)
            {
                if (PropertyChanged != null)
                    PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }

            private string id;
            [XmlAttribute]
            public string ID
            {
                get { return id; }
                set
                {
                    if (id != value)
                    {
                        id = value;
                        onPropertyChanged("ID");
                    }
                }
            }
            private string host;
            [XmlAttribute]
            public string Host
            {
                get { return host; }
                set
                {
                    if (host != value)
                    {
                        host = value;
                        onPropertyChanged("Host");
                    }
                }
            }
            /// <summary>
            /// Port starts at 25 and SSLReq and CustomSMTP at false, so a profile built from only
            /// an ID, like those from LoadDefaultSmtpSettings, uses these values until a file
            /// attribute overrides them.
            /// </summary>
            private int port = 25;
            [XmlAttribute]
            public int Port
            {
                get { return port; }
                set
                {
                    if (port != value)
                    {
                        port = value;
                        onPropertyChanged("Port");
                    }
                }
            }
            private bool sslReq = false;
            [XmlAttribute]
            public bool SSLReq
            {
                get { return sslReq; }
                set
                {
                    if (sslReq != value)
                    {
                        sslReq = value;
                        onPropertyChanged("SSLReq");
                    }
                }
            }
            private bool customSMTP = false;
            [XmlAttribute]
            public bool CustomSMTP
            {
                get { return customSMTP; }
                set
                {
                    if (customSMTP != value)
                    {
                        customSMTP = value;
                        onPropertyChanged("CustomSMTP");
                    }
                }
            }
            /// <summary>
            /// AuthReq starts true, unlike the other flags, so a file without this attribute leaves
            /// authentication required.
            /// </summary>
            private bool authReq = true;
            [XmlAttribute]
            public bool AuthReq
            {
                get { return authReq; }
                set
                {
                    if (authReq != value)
                    {
                        authReq = value;
                        onPropertyChanged("AuthReq");
                    }
                }
            }
            /// <summary>
            /// Kept in plain form in memory and out of the XML by XmlIgnore; only
            /// UserName_Encrypted reaches the file.
            /// </summary>
            private string userName;
            [XmlIgnore]
            public string UserName
            {
                get { return userName; }
                set
                {
                    if (userName != value)
                    {
                        userName = value;
                        onPropertyChanged("UserName");
                    }
                }
            }
            /// <summary>
            /// The persisted form: saving reads this getter, which encrypts the current UserName
            /// each time, and loading runs the setter, which decrypts the attribute and assigns
            /// through UserName, so PropertyChanged fires for UserName rather than for this
            /// property.
            /// </summary>
            [XmlAttribute]
            public string UserName_Encrypted
            {
                get { return CryptoUtil.Encrypt(UserName); }
                set { UserName = CryptoUtil.Decrypt(value); }
            }
            private string password;
            [XmlIgnore]
            public string Password
            {
                get { return password; }
                set
                {
                    if (password != value)
                    {
                        password = value;
                        onPropertyChanged("Password");
                    }
                }
            }
            /// <summary>
            /// Same round trip as UserName_Encrypted, applied to Password.
            /// </summary>
            [XmlAttribute]
            public string Password_Encrypted
            {
                get { return CryptoUtil.Encrypt(Password); }
                set { Password = CryptoUtil.Decrypt(value); }
            }
            private string sender_Name;
            [XmlAttribute]
            public string Sender_Name
            {
                get { return sender_Name; }
                set
                {
                    if (sender_Name != value)
                    {
                        sender_Name = value;
                        onPropertyChanged("Sender_Name");
                    }
                }
            }
            private string sender_Address;
            [XmlAttribute]
            public string Sender_Address
            {
                get { return sender_Address; }
                set
                {
                    if (sender_Address != value)
                    {
                        sender_Address = value;
                        onPropertyChanged("Sender_Address");
                    }
                }
            }
            private string cc;
            [XmlAttribute]
            public string CC
            {
                get { return cc; }
                set
                {
                    if (cc != value)
                    {
                        cc = value;
                        onPropertyChanged("CC");
                    }
                }
            }
            private string bcc;
            [XmlAttribute]
            public string BCC
            {
                get { return bcc; }
                set
                {
                    if (bcc != value)
                    {
                        bcc = value;
                        onPropertyChanged("BCC");
                    }
                }
            }

            private string subject;
            [XmlAttribute]
            public string Subject
            {
                get { return subject; }
                set
                {
                    if (subject != value)
                    {
                        subject = value;
                        onPropertyChanged("Subject");
                    }
                }
            }

            private string body;
            [XmlAttribute]
            public string Body
            {
                get { return body; }
                set
                {
                    if (body != value)
                    {
                        body = value;
                        onPropertyChanged("Body");
                    }
                }
            }

            /// <summary>
            /// Starts as a fresh POP3Auth so callers can read its members without a null check.
            /// </summary>
            private POP3Auth pop3Auth = new POP3Auth();
            public POP3Auth POP3Auth
            {
                get
                {
                    return pop3Auth;
                }
                // A null assignment is ignored, which keeps POP3Auth non-null.
                set
                {
                    if (value != null)
                        pop3Auth = value;
                }
            }

            /// <summary>
            /// Plain auto-properties with no change notification, stored as child elements because
            /// they lack XmlAttribute.
            /// </summary>
            public string ForCountry
            {
                get; set;
            }
            public string ForSender
            {
                get; set;
            }



            /// <summary>
            /// Returns the object itself, so a property path ending in This refers to the whole
            /// profile; having no setter, it is not written by XmlSerializer.
            /// </summary>
            public SmtpSettings_Type This => this;

            /// <summary>
            /// The profile's text is its ID, null while no ID is set.
            /// </summary>
            public override string ToString()
            {
                return id;
            }

            /// <summary>
            /// Orders profiles by ID using string.CompareTo, which follows the current culture, so
            /// "Delivery" sorts before "Pickup".
            /// </summary>
            public int CompareTo(object obj)
            {
                // A null argument or one that is not a profile compares as equal.
                if (obj == null || !(obj is SmtpSettings_Type))
                    return 0;
                return this.ID.CompareTo((obj as SmtpSettings_Type).ID);
            }
        }
        /// <summary>
        /// Nested under each SmtpSettings_Type; auto-properties without change notification, Port
        /// is 0 unless the file sets it, and credentials reach the file only through the _Encrypted
        /// attributes, as in SmtpSettings_Type.
        /// </summary>
        public class POP3Auth
        {
            [XmlAttribute]
            public bool Enabled
            {
                get; set;
            }
            [XmlAttribute]
            public string Host
            {
                get; set;
            }
            [XmlAttribute]
            public int Port
            {
                get; set;
            }
            [XmlIgnore]
            public string UserName
            {
                get; set;
            }
            [XmlAttribute]
            public string UserName_Encrypted
            {
                get { return CryptoUtil.Encrypt(UserName); }
                set { UserName = CryptoUtil.Decrypt(value); }
            }
            [XmlIgnore]
            public string Password
            {
                get; set;
            }
            [XmlAttribute]
            public string Password_Encrypted
            {
                get { return CryptoUtil.Encrypt(Password); }
                set { Password = CryptoUtil.Decrypt(value); }
            }
        }

        /// <summary>
        /// SmtpSettings is written as one child element per profile, in list order.
        /// </summary>
        public class SendEmails_Type
        {
            [XmlAttribute]
            public bool SettingsVisible
            {
                get; set;
            }
            public List<SmtpSettings_Type> SmtpSettings
            {
                get; set;
            }
        }

        /// <summary>
        /// Without XmlAttribute both flags are stored as child elements; loadDefaultSettings never
        /// sets this object, so it stays null after defaults are loaded.
        /// </summary>
        public class EKAERSettings_Type
        {
            public bool IsActive
            {
                get; set;
            }

            public bool IsDefault
            {
                get; set;
            }
        }

        public class ImportSettings
        {
            /// <summary>
            /// Starts at 60 and the setter rejects zero or negatives, so assigning -5 keeps 60 or
            /// the last positive value set.
            /// </summary>
            private int timer = 60;
            public int Timer
            {
                get { return timer; }
                set
                {
                    if (value > 0)
                        timer = value;
                }
            }
        }

        /// <summary>
        /// ReportingEmail is read lazily: while the field is null the getter asks
        /// ConfigMaintenance.This for the ClientEmail/ConfEmail attribute and caches the result,
        /// and assigning null makes the next read fetch it again. Saving reads this getter as well,
        /// so the fetched value ends up in the file.
        /// </summary>
        public class GeneralSettings_Type
        {
            private string reportingEmail;
            public string ReportingEmail
            {
                get
                {
                    if (reportingEmail == null)
                    {
                        reportingEmail = ConfigMaintenance.This.GetXmlAttr("ClientEmail", "ConfEmail");
                    }
                    return reportingEmail;
                }
                set
                {
                    reportingEmail = value;
                }
            }
        }

        /// <summary>
        /// The XML keeps member names, not numbers, so renaming a member breaks stored files.
        /// </summary>
        public enum FDataType : int
        {
            Numeric,
            Varchar,
            Text
        }

        public ScanAndPrintSettings_Type ScanAndPrintSettings
        {
            get; set;
        }

        public SendEmails_Type SendEmails
        {
            get; set;
        }

        public EKAERSettings_Type EKAERSettings
        {
            get; set;
        }

        private GeneralSettings_Type generalSettings;
        /// <summary>
        /// Created on first read when absent, so this getter never returns null, even when the file
        /// lacked the element or null was assigned.
        /// </summary>
        public GeneralSettings_Type GeneralSettings { 
            get 
            {
                if (generalSettings == null)
                {
                    generalSettings = new GeneralSettings_Type();
                }
                return generalSettings; 
            } 
            set 
            {
                generalSettings=value;
            } 
        }


        /// <summary>
        /// Set of completed one-time keys; only the keys matter and every value is true.
        /// </summary>
        private Dictionary<string, bool> doItOnce;
        /// <summary>
        /// Exposed as a string array so it serializes as a list of keys; null when nothing has been
        /// marked.
        /// </summary>
        public string[] DoItOnce { get {
                return doItOnce?.Keys.ToArray();
            }
            set {
                // GroupBy collapses repeated keys before ToDictionary, which would otherwise throw
                // on duplicates; for example {"a","b","a"} gives keys a and b. A null array clears
                // the set.
                doItOnce = value==null ? null: value.GroupBy(i => i).ToDictionary(k => k.Key, v => true);
            }
        }

        /// <summary>
        /// False when the set was never created.
        /// </summary>
        public bool WasDoneOnce(string key)
        {
            return doItOnce !=null && doItOnce.ContainsKey(key);
        }

        /// <summary>
        /// Creates the set on first use, marks the key and saves the whole file at once; marking a
        /// key twice just writes the file again.
        /// </summary>
        public void MakeItDoneOnce(string key)
        {
            if (doItOnce == null)
            {
                doItOnce = new Dictionary<string, bool>();
            }
            doItOnce[key] = true;
            // SaveSettings writes selfInstance, so the key is persisted only when this is called
            // on the instance This returns.
            SaveSettings();
        }

        /// <summary>
        /// Order matters: loadDefaultSettings lists members through Enum.GetValues, which returns
        /// them in value order, so the default Printing fields run from COUNT (0) to TO_EMAIL (32).
        /// </summary>
        public enum Fields
        {
            COUNT = 0,
            CLIENTNR = 1,
            WEIGHT = 2,
            COD = 3,
            CURR = 4,
            COD_REF = 5,
            CLIENT_REF = 6,
            INFO = 7,
            SERVICES = 8,
            DEPO = 9,
            SORTINGINFO = 10,
            B2C = 11,
            DRIVER = 12,
            FROM_NAME = 13,
            FROM_ADDRESS = 14,
            FROM_HOUSENUMBER = 15,
            FROM_HOUSENUMBERINFO = 16,
            FROM_CITY = 17,
            FROM_ZIP = 18,
            FROM_COUNTRY = 19,
            FROM_CONTACT = 20,
            FROM_PHONE = 21,
            FROM_EMAIL = 22,
            TO_NAME = 23,
            TO_ADDRESS = 24,
            TO_HOUSENUMBER = 25,
            TO_HOUSENUMBERINFO = 26,
            TO_CITY = 27,
            TO_ZIP = 28,
            TO_COUNTRY = 29,
            TO_CONTACT = 30,
            TO_PHONE = 31,
            TO_EMAIL = 32
        }

        /// <summary>
        /// Kept out of the XML, so the map below is never replaced from the file.
        /// </summary>
        [XmlIgnore]
        public Dictionary<Fields, string> Aliases => aliases;
        
        /// <summary>
        /// Each of the 33 Fields members maps to its own name; looking up a value outside the enum
        /// throws KeyNotFoundException.
        /// </summary>
        private Dictionary<Fields, string> aliases =
            new Dictionary<Fields, string>()
            {
                {Fields.COUNT, "COUNT" },
                {Fields.CLIENTNR, "CLIENTNR" },
                {Fields.WEIGHT, "WEIGHT" },
                {Fields.COD, "COD" },
                {Fields.CURR, "CURR" },
                {Fields.COD_REF, "COD_REF" },
                {Fields.CLIENT_REF, "CLIENT_REF" },
                {Fields.INFO, "INFO" },
                {Fields.SERVICES, "SERVICES" },
                {Fields.DEPO, "DEPO" },
                {Fields.SORTINGINFO, "SORTINGINFO" },
                {Fields.B2C, "B2C" },
                {Fields.DRIVER, "DRIVER" },
                {Fields.FROM_NAME, "FROM_NAME" },
                {Fields.FROM_ADDRESS, "FROM_ADDRESS" },
                {Fields.FROM_HOUSENUMBER, "FROM_HOUSENUMBER" },
                {Fields.FROM_HOUSENUMBERINFO, "FROM_HOUSENUMBERINFO" },
                {Fields.FROM_CITY, "FROM_CITY" },
                {Fields.FROM_ZIP, "FROM_ZIP" },
                {Fields.FROM_COUNTRY, "FROM_COUNTRY" },
                {Fields.FROM_CONTACT, "FROM_CONTACT" },
                {Fields.FROM_PHONE, "FROM_PHONE" },
                {Fields.FROM_EMAIL, "FROM_EMAIL" },
                {Fields.TO_NAME, "TO_NAME" },
                {Fields.TO_ADDRESS, "TO_ADDRESS" },
                {Fields.TO_HOUSENUMBER, "TO_HOUSENUMBER" },
                {Fields.TO_HOUSENUMBERINFO, "TO_HOUSENUMBERINFO" },
                {Fields.TO_CITY, "TO_CITY" },
                {Fields.TO_ZIP, "TO_ZIP" },
                {Fields.TO_COUNTRY, "TO_COUNTRY" },
                {Fields.TO_CONTACT, "TO_CONTACT" },
                {Fields.TO_PHONE, "TO_PHONE" },
                {Fields.TO_EMAIL, "TO_EMAIL" },
            };

        /// <summary>
        /// Protected, so outside code reaches the settings through This instead of constructing its
        /// own copy.
        /// </summary>
        protected AppSettings() { }
        /// <summary>
        /// Returns whatever selfInstance holds now; after LoadSettings this is a different object
        /// than before.
        /// </summary>
        public static AppSettings This => selfInstance;

        /// <summary>
        /// Reads the settings file into a new object and makes it the shared instance. A missing
        /// path or file gives defaults that are saved at once; a readable file replaces
        /// selfInstance; any exception while opening or parsing gives defaults and an error box and
        /// leaves the file unchanged.
        /// </summary>
        public void LoadSettings()
        {
            string userFile = ConfigMaintenance_Ext.This.UserConfigPath;
            // When the path is null, SaveSettings returns without writing, so the defaults then
            // exist only in memory.
            if (userFile == null || !File.Exists(userFile))
            {
                loadDefaultSettings();
                SaveSettings();
                return;
            }
            
            XmlSerializer serializer = new XmlSerializer(typeof(AppSettings));

            try
            {
                using (FileStream fs = new FileStream(userFile, FileMode.Open, FileAccess.Read, FileShare.Read))
                {
                    // The new object is first built by the protected constructor and field
                    // initializers, so members missing from the file keep those values; for
                    // example a profile without a Port attribute keeps 25.
                    selfInstance = (AppSettings)serializer.Deserialize(fs);

                    fs.Close();
                }
            }
            catch (Exception e)
            {
                // Defaults are written onto the current selfInstance, replacing its
                // ScanAndPrintSettings and SendEmails, but they are not saved, so the unreadable
                // file stays on disk.
                loadDefaultSettings();
                System.Windows.Forms.MessageBox.Show(e.Message, "Unable to load settings", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Writes the shared instance, which need not be this, to the user config file.
        /// </summary>
        public void SaveSettings()
        {
            string userFile = ConfigMaintenance_Ext.This.UserConfigPath;
            // A null path means nothing is written and no message is shown.
            if (userFile == null)
                return;

            XmlSerializer serializer = new XmlSerializer(typeof(AppSettings));

            try
            {
                // FileMode.Create truncates an existing file, so a failure during Serialize can
                // leave it partly written.
                using (FileStream fs = new FileStream(userFile, FileMode.Create, FileAccess.Write))
                {
                    serializer.Serialize(fs, selfInstance);

                    fs.Close();
                }
            }
            catch (Exception e)
            {
                // The error is shown and swallowed; the caller gets no sign that the save failed.
                System.Windows.Forms.MessageBox.Show(e.Message, "Unable to save settings", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// The e-mail profiles FrmSendEmails falls back to: "Delivery", and "Pickup" for PSS parcels.
        /// </summary>
        public void LoadDefaultSmtpSettings()
        {
            // A missing SendEmails is created with SettingsVisible true; an existing one keeps its
            // own flag.
            if (SendEmails == null)
                SendEmails = new SendEmails_Type() { SettingsVisible = true };
            // Replaces the whole list and drops any existing profiles; the two new ones have only
            // ID set and so carry the field defaults, such as Port 25 and AuthReq true.
            SendEmails.SmtpSettings = new List<SmtpSettings_Type>() { new SmtpSettings_Type() { ID = "Delivery" }, new SmtpSettings_Type() { ID = "Pickup" } };
        }

        /// <summary>
        /// Builds the default tree on selfInstance rather than this, replacing ScanAndPrintSettings
        /// and SendEmails and leaving EKAERSettings, GeneralSettings and DoItOnce unchanged.
        /// </summary>
        private void loadDefaultSettings()
        {
            var SETTINGS = selfInstance;


            // Everything starts disabled with empty names; the Printing field list takes every
            // Fields member, 33 entries with an empty Source.
            SETTINGS.ScanAndPrintSettings = new ScanAndPrintSettings_Type()
            {
                Enabled = false,
                ODBCSettings = new ODBCSettings()
                {
                    ConnectionString = "",
                    UserName = null,
                    Password = null
                },
                DataReadSettings = new DataReadSettings()
                {
                    ClientNrData = new ClientNrData[]
                    {
                        new ClientNrData()
                        {
                            // A single client entry with an empty ClientNr; its Fields keep only
                            // members whose names start with FROM_, which are FROM_NAME (13)
                            // through FROM_EMAIL (22), ten entries.
                            ClientNr = "",
                            KeyData = new KeyData[] { new KeyData()
                            {
                                Key="201",
                                Start = 0
                            }},
                            Fields = Enum.GetValues(typeof(Fields)).Cast<Fields>().Where(p => p.ToString().StartsWith("FROM_")).Select(p => new FieldData() { ID = p, Source = "" }).ToArray()
                        }
                    },
                    Printing = new SelectParams()
                    {
                        TableName = "",
                        Fields = Enum.GetValues(typeof(Fields)).Cast<Fields>().Select(p => new FieldData() { ID = p, Source = "" }).ToArray(),
                        ReferenceField = new FieldType()
                        {
                            Name = ""
                        }
                    }
                },
                PrintingFeedBack = new UpdateParams[]
                {
                    new UpdateParams()
                    {
                        // One disabled feedback entry; RemoveIfEmpty is not set here and stays
                        // false.
                        TableName = "",
                        Enabled = false,
                        InsertIfNecessary = false,
                        ConcatIfExists = false,
                        UpdateField = new FieldType()
                        {
                            Name = "",
                            DataType = FDataType.Varchar
                        },
                        ReferenceField = new FieldType()
                        {
                            Name = "",
                            DataType = FDataType.Varchar
                        }
                    }
                },
                ScannerSettigs = new ScannerSettings()
                {
                    Start = 0,
                    Length = 0,
                    ReplaceChars = new ReplaceChars[]
                    {
                        new ReplaceChars()
                        {
                            // Both cases of ö become the digit 0; these two pairs are the only
                            // default replacements.
                            From = 'ö',
                            To = '0'
                        },
                        new ReplaceChars()
                        {
                            From = 'Ö',
                            To = '0'
                        }

                    }
                }
            };

            // The profile list starts empty here, unlike LoadDefaultSmtpSettings, which adds
            // Delivery and Pickup.
            SETTINGS.SendEmails = new SendEmails_Type()
            {
                SettingsVisible = true,
                SmtpSettings = new List<SmtpSettings_Type>()
            };
        }
    }
}
