/*
 * Turns collected parcel shipments into XML upload files and later stamps the sent parcels in the
 * database. PrepareData asks ParcelDataCollector for shipments grouped by a string key and writes
 * one DTU file per key into a temporary folder. It then reports back which parcel IDs went into
 * those files. SetDatasentFlag then marks those IDs in the parcels table, either with a flag and
 * the time or with a flag and the file name. The static locker guards both singleton creation and
 * each preparation.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DTU;
using BRIRODOR.DB;
using BRIRODOR.Utility;

namespace BRIRODOR.DataSending
{
    public class Engine
    {
        #region PrivateMembers
        private static Engine instance = null;
        private static readonly object locker = new object();
        #endregion PrivateMembers

        #region PrivateConstructors
        private Engine()
        { }
        #endregion PrivateConstructors

        #region PublicMethods
        public static Engine This
        {
            get
            {
                if (instance == null)
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new Engine();
                        }
                    }
                return instance;
            }
        }

        /// <summary>
        /// Both overloads take the same static lock, so preparations from different threads run one
        /// after another.
        /// </summary>
        public bool PrepareData(ParcelDataCollector.CollectionType datasendingType, string tmpFolder, ref long[] includedPcls)
        {
            lock (locker)
                return prepareData_locked(datasendingType, tmpFolder, ref includedPcls);
        }

        public bool PrepareData(ParcelDataCollector.CollectionType datasendingType, string tmpFolder, ref long[] includedPcls, ref Dictionary<string, long[]> inclPclsByFile)
        {
            lock (locker)
                return prepareData_locked(datasendingType, tmpFolder, ref includedPcls, ref inclPclsByFile);
        }
        #endregion PublicMethods

        #region PrivateMethods

        public bool prepareData_locked(ParcelDataCollector.CollectionType datasendingType, string tmpFolder, ref long[] includedPcls)
        {
            // An explicit ID list is used only for the Selected type with a non-empty array. A
            // null or empty array hands the collector the type alone.
            ParcelDataCollector pdc =
                (datasendingType == ParcelDataCollector.CollectionType.Selected && includedPcls != null && includedPcls.Length > 0) ?
                new ParcelDataCollector(includedPcls) :
                new ParcelDataCollector(datasendingType);

            Dictionary<string, Shipment[]> data = pdc.GetData();

            if (data == null)
            {
                // A null collection clears includedPcls and reports failure, leaving the caller no
                // IDs to flag.
                includedPcls = null;
                return false;
            }

            // Overwrites includedPcls with every parcel ID in the collected shipments, which can
            // differ from the IDs passed in.
            includedPcls = data.SelectMany(s => s.Value.SelectMany(p => p.PclIDs)).ToArray();

            // One timestamp serves as every file's Created value and appears in every file name of
            // this run.
            var shipCreated = DateTime.Now;

            // Writes one file per key, named key_sender_yyyyMMddHHmmss.xml, with sender taken from
            // the key's first shipment, so each shipment array needs at least one element. The
            // chain is lazy: files are written only as All enumerates it, and All stops at the
            // first false result. An empty collection writes nothing and returns true.
            var dataFileSaved = data
                .Select(sd => new { sd, dtu = new DTU.DTU { DataSource = (byte)DTU.ServiceMode.OLMAXDB, 
                                                                        Created = shipCreated, 
                                                                        Shipments = sd.Value, 
                                                                        Version ="19.10.15.00", 
                                                                        EmailAddress  = AppSettings.This.GeneralSettings.ReportingEmail, 
                                                                        AppVersion = Application.ProductVersion,
                                                                        OS = OSVersionInfo.FullVersionString + ";" + DotNetVersionInfo.FullVersionString
                                                                        } })
                .Select(a => new { a.sd, a.dtu, file = Path.Combine(tmpFolder, string.Format("{0}_{1}_{2:yyyyMMddHHmmss}.xml", a.sd.Key, a.sd.Value[0].SenderID.ToString(), shipCreated)) })
                .Select(a => SerializationUtility.Serialize<DTU.DTU>(a.dtu, a.file));


            return dataFileSaved.All(i => i);
        }


        public bool prepareData_locked(ParcelDataCollector.CollectionType datasendingType, string tmpFolder, ref long[] includedPcls, ref Dictionary<string, long[]> inclPclsByFile)
        {
            ParcelDataCollector pdc =
                (datasendingType == ParcelDataCollector.CollectionType.Selected && includedPcls != null && includedPcls.Length > 0) ?
                new ParcelDataCollector(includedPcls) :
                new ParcelDataCollector(datasendingType);

            Dictionary<string, Shipment[]> data = pdc.GetData();

            if (data == null)
            {
                includedPcls = null;
                return false;
            }

            includedPcls = data.SelectMany(s => s.Value.SelectMany(p => p.PclIDs)).ToArray();

            var shipCreated = DateTime.Now;

            // Here ToList makes every file be written before the results are checked. It also
            // pairs each file path with the parcel IDs of its own shipments, which become
            // inclPclsByFile.
            var dataFileSaved = data
                .Select(sd => new { sd, dtu = new DTU.DTU {
                    DataSource = (byte)DTU.ServiceMode.OLMAXDB,
                    Created = shipCreated,
                    Shipments = sd.Value,
                    Version = "19.10.15.00",
                    EmailAddress = AppSettings.This.GeneralSettings.ReportingEmail,
                    AppVersion = Application.ProductVersion,
                    OS = OSVersionInfo.FullVersionString + ";" + DotNetVersionInfo.FullVersionString
                }
                })
                .Select(a => new { a.sd, a.dtu, file = Path.Combine(tmpFolder, string.Format("{0}_{1}_{2:yyyyMMddHHmmss}.xml", a.sd.Key, a.sd.Value[0].SenderID, shipCreated)) })
                .Select(a => new { file = a.file, pcls = a.sd.Value.SelectMany(i=>i.PclIDs).ToArray(), 
                                   fileIsReady = SerializationUtility.Serialize<DTU.DTU>(a.dtu, a.file) }).ToList();

            inclPclsByFile = dataFileSaved.ToDictionary(i => i.file, i => i.pcls);

            return dataFileSaved.All(i => i.fileIsReady);
        }

        /// <summary>
        /// Sends the updates in batches of at most 200, keyed by a running counter divided by 200,
        /// so items 0–199 form batch 0 and 200–399 form batch 1. Each number is quoted and
        /// zero-padded to 11 digits, so 42 becomes '00000000042'. The datasent value is the flag
        /// followed by the current time as yyyy.MM.dd-HH:mm:ss.
        /// </summary>
        public bool SetDatasentFlag(char sFlag, long[] pclids)
        {
            int gIndex = 0;
            // ToList runs every batch before All checks them. The result is true only if each
            // UPDATE changed at least one row, and an empty array gives true.
            return pclids.GroupBy(item => (int)(gIndex++ / 200.0))
                .Select(g => new
                {
                    parcelnr = g.Select(i => string.Format("'{0:D11}'", i)).ToArray()
                }
                ).Select(par => new { par, qry = string.Format("UPDATE parcels SET datasent='{0}{1:yyyy.MM.dd-HH:mm:ss}' WHERE parcelnr IN ({2})",
                                                                                                        sFlag,
                                                                                                        DateTime.Now,
                                                                                                        string.Join(",",
                                                                                                            par.parcelnr)
                                                                                                        )
                }).Select(q => mdlMain.ExecOnDB(q.qry, true, false, null) > 0).ToList().All(i => i);
        }

        /// <summary>
        /// Stores the flag, a colon and the file name without folder or extension, with single
        /// quotes doubled for SQL, so file X_5_stamp.xml with flag F gives 'F:X_5_stamp'. The batch
        /// counter is shared across files, so a file's first batch may hold fewer than 200 parcels.
        /// Every file's batches run before the overall result is checked.
        /// </summary>
        public bool SetDatasentFlag(char sFlag, Dictionary<string, long[]> pclidsByFile)
        {
            int gIndex = 0;
            return pclidsByFile.Select(byFile => byFile.Value.GroupBy(item => (int)(gIndex++ / 200.0))
                .Select(g => new
                {
                    parcelnr = g.Select(i => string.Format("'{0:D11}'", i)).ToArray()
                }
                ).Select(par => new
                {
                    par,
                    qry = string.Format("UPDATE parcels SET datasent='{0}:{1}' WHERE parcelnr IN ({2})",
                                                                                                        sFlag,
                                                                                                        (Path.GetFileNameWithoutExtension(byFile.Key) ?? string.Empty).Replace("'", "''"),
                                                                                                        string.Join(",",
                                                                                                            par.parcelnr)
                                                                                                        )
                }).Select(q => mdlMain.ExecOnDB(q.qry, true, false, null) > 0)
                .ToList().All(i => i)).ToList().All(i => i);
        }
        #endregion
    }
}
