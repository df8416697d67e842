/*
 * Wraps one ODBC connection that is opened in the constructor, runs query text for tables or
 * affected-row counts, and turns values into SQL literal text. Failures show an error dialog
 * instead of throwing, so callers see them as a false IsConnected or a null result.
 */
using System;
using System.Data;
using System.Data.Odbc;
using System.Windows.Forms;
using static BRIRODOR.AppSettings;
using BRIRODOR.Utility;

namespace BRIRODOR.DB
{
    public class ODBC : IDisposable
    {
        private ODBCSettings odbcSettings;

        private OdbcConnection dbCon;

        private bool isDisposed;

        public ODBC(ODBCSettings odbcSettings)
        {
            this.odbcSettings = odbcSettings;
            connect();
        }

        private string getConnectionString()
        {
            // When no user name is set, the connection string is used as it stands; otherwise it
            // is a format string whose {0} and {1} receive the decrypted user name and password.
            if (string.IsNullOrEmpty(odbcSettings.UserName))
            {
                return odbcSettings.ConnectionString;
            }

            return string.Format(odbcSettings.ConnectionString, CryptoUtil.Decrypt(odbcSettings.UserName), CryptoUtil.Decrypt(odbcSettings.Password));
        }

        public bool IsConnected { get; set; }

        private void connect()
        {
            dbCon = new System.Data.Odbc.OdbcConnection(getConnectionString());
            try
            {
                dbCon.Open();
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message, "DB Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // On failure the dialog is shown and IsConnected stays false, so the constructor
                // still returns normally, but with an object that cannot query.
                return;
            }
            IsConnected = true;
        }

        public DataTable GetData(string sql)
        {
            // Returns null both when the connection never opened and when the query fails below.
            if (!IsConnected)
            {
                return null;
            }

            using (OdbcDataAdapter adapter = new OdbcDataAdapter(sql, dbCon))
            {
                DataTable dt = new DataTable();
                try
                {
                    adapter.Fill(dt);
                }
                catch (Exception e)
                {
                    MessageBox.Show("Can not get data from database!\n" + e.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    dt.Dispose();
                    return null;
                }
                return dt;
            }
        }

        public int? Execute(string sql)
        {
            using (OdbcCommand command = new OdbcCommand(sql, dbCon))
            {
                try
                {
                    // Yields the count of rows affected; the null returned after the catch means
                    // the command failed.
                    return command.ExecuteNonQuery();
                }
                catch (Exception e)
                {
                    MessageBox.Show("Can not open execute command!\n" + e.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            return null;
        }

        public static string PrepareNumField(object value)
        {
            if ((value == DBNull.Value) || (value == null))
            {
                return "0";
            }

            decimal result;
            if (!decimal.TryParse(value.ToString(), out result))
            {
                return "0";
            }

            // decimal.ToString follows the current culture, so where 2.5 prints as "2,5" the comma
            // is turned into a dot; null, DBNull or unparsable text becomes 0.
            return result.ToString().Replace(",", ".");
        }

        public static string PrepareCharField(object value)
        {
            if ((value == DBNull.Value) || (value == null) || (value.ToString().Length == 0))
            {
                return "null";
            }

            // Single quotes are doubled and the text is wrapped in quotes, so it's becomes
            // 'it''s'; empty text maps to the null keyword above.
            string result = value.ToString().Replace("'", "''");
            return "'" + result + "'";
        }

        public void Dispose()
        {
            // Repeated calls do nothing, and any error while closing the connection is ignored.
            if (isDisposed)
            {
                return;
            }

            if (dbCon != null)
            {
                try
                {
                    dbCon.Close();
                    dbCon.Dispose();
                }
                catch
                {
                }
            }

            isDisposed = true;
        }
    }
}
