/*
 * Persists a PrintDocument's printer settings and default page settings as two XML files in the
 * config directory and restores them. Save stamps PrintFileName with "~" before writing. Load
 * reads each file that exists and, if the marker is missing afterwards, writes the document's
 * settings under the printer name it had on entry and reads them back.
 */
using System.Drawing.Printing;
using System.IO;

namespace BRIRODOR.Utility
{
    public static class AdvancedPrinterSettings
    {
        private static string prnSettingsFile   = Path.Combine( ConfigMaintenance_Base.ConfigDirectory, "PrnSettings.xml" );
        private static string defPageSettingsFile = Path.Combine( ConfigMaintenance_Base.ConfigDirectory, "DefPageSettings.xml" );

        public static void Save( PrintDocument pDoc )
        {
            // The "~" value marks settings written by Save; Load treats any other PrintFileName as
            // settings that still need saving.
            pDoc.PrinterSettings.PrintFileName = "~";
            pDoc.DefaultPageSettings.PrinterSettings.PrintFileName = "~";

            SerializationUtility.Serialize<PrinterSettings>( pDoc.PrinterSettings, prnSettingsFile );
            SerializationUtility.Serialize<PageSettings>( pDoc.DefaultPageSettings, defPageSettingsFile );
        }

        public static void Load( ref PrintDocument pDoc )
        {
            // Kept before the loaded settings replace PrinterSettings, so the printer selected on
            // entry can be put back.
            string printerName = pDoc.PrinterSettings.PrinterName;

            if ( File.Exists( prnSettingsFile ) )
                pDoc.PrinterSettings = SerializationUtility.DeSerialize<PrinterSettings>( prnSettingsFile ); 

            if ( File.Exists( defPageSettingsFile ) )
                pDoc.DefaultPageSettings = SerializationUtility.DeSerialize<PageSettings>( defPageSettingsFile );


            // Also reached when no files existed and the settings in memory were never stamped;
            // saving then creates both files, and reading them back leaves pDoc holding the
            // deserialized objects as on the normal path.
            if ( string.IsNullOrEmpty( pDoc.PrinterSettings.PrintFileName ) || 
                 string.IsNullOrEmpty( pDoc.DefaultPageSettings.PrinterSettings.PrintFileName ) ||
                 pDoc.PrinterSettings.PrintFileName != "~" )
            {
                pDoc.PrinterSettings.PrinterName = printerName;
                pDoc.DefaultPageSettings.PrinterSettings.PrinterName = printerName;

                Save(pDoc);

                pDoc.PrinterSettings = SerializationUtility.DeSerialize<PrinterSettings>( prnSettingsFile );
                pDoc.DefaultPageSettings = SerializationUtility.DeSerialize<PageSettings>( defPageSettingsFile );
            }
        }
    }
}
