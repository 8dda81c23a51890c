/*
 * Keeps a second process-wide SQL Server connection, separate from SmartSQLClient's, and runs
 * non-query SQL and counter lookups on it. ReInitInstance disposes any previous connection and
 * installs a new instance whose constructor opens the connection at once. Instance() returns that
 * object to every caller; before ReInitInstance runs, it returns an instance with no connection.
 * Non-query failures come back as error-message lists, while the counter reads let exceptions
 * reach the caller. The parameterless ReInitInstance uses the same POS connection string as
 * SmartSQLClient's, so both can reach one database through separate connections.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalleFen
{
    /// <summary>
    /// For Querying the embedded database
    /// </summary>
    public class SmartSQLClientStock
    {
        /// <summary>
        /// Replaced on every ReInitInstance; a reference kept from before still points at the
        /// disposed connection.
        /// </summary>
        private static SmartSQLClientStock FInstance = null;
        private string FSmartSQLClientConnectionString;
        private SqlConnection FSmartSQLClientConnection;
        private SqlCommand FSmartSQLClientCommand;
        private SqlTransaction FSmartSQLClientTransaction = null;
        private SqlDataAdapter FSmartSQLClientDataAdapter;

        /// <summary>
        /// Get or set the connectionString
        /// </summary>
        public string SmartSQLClientConnectionString
        {
            get { return FSmartSQLClientConnectionString; }
            set { FSmartSQLClientConnectionString = value; }
        }

        /// <summary>
        /// Get or set the database connection
        /// </summary>
        public SqlConnection SmartSQLClientConnection
        {
            get { return FSmartSQLClientConnection; }
            set { FSmartSQLClientConnection = value; }
        }

        /// <summary>
        /// Constructor
        /// </summary>
        private SmartSQLClientStock()
        {
            FSmartSQLClientTransaction = null;
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="strConnectionString">NA</param>
        private SmartSQLClientStock(String strConnectionString)
        {
            FSmartSQLClientTransaction = null;
            FSmartSQLClientConnectionString = strConnectionString;
            FSmartSQLClientConnection = new SqlConnection(SmartSQLClientConnectionString);
            // Opens the connection now. A failure is only shown in a message box, and the instance
            // is still created with a closed connection.
            TestConnection();
        }

        /// <summary>
        /// Retrieve the Default instance
        /// </summary>
        /// <returns>SmartSQLClientStock</returns>
        public static SmartSQLClientStock Instance()
        {
            if (FInstance == null)
            {
                FInstance = new SmartSQLClientStock();
            }
            return FInstance;
        }

        /// <summary>
        /// ReInitialize the default instance for another database connection
        /// </summary>
        /// <param name="strConnectionString">NA</param>
        public static void ReInitInstance(String strConnectionString)
        {
            // The old connection is disposed before the instance is replaced, so its session is
            // released even if the new one fails to open.
            if (FInstance != null && FInstance.SmartSQLClientConnection != null)
            {
                FInstance.SmartSQLClientConnection.Dispose();
            }
            FInstance = new SmartSQLClientStock(strConnectionString);
        }

        /// <summary>
        /// ReInitialize the default instance for another database connection
        /// </summary>
        public static void ReInitInstance()
        {
            if (FInstance != null && FInstance.SmartSQLClientConnection != null)
            {
                FInstance.SmartSQLClientConnection.Dispose();
            }
            // The connection string comes from SmartClientEmbeddedDB's POS setting.
            FInstance = new SmartSQLClientStock(SmartClientEmbeddedDB.Instance().retrievePOSConnectionString());
        }

        /// <summary>
        /// Test the connection to the database
        /// </summary>
        /// <returns>BOOL</returns>
        public bool TestConnection()
        {
            bool blnGood = false;
            try
            {
                // Close before Open lets the test run on an already open connection without Open
                // throwing.
                SmartSQLClientConnection.Close();
                SmartSQLClientConnection.Open();
                blnGood = true;

            }
            catch (System.Exception ex)
            {
                blnGood = false;
                MessageBox.Show(ex.ToString(), "Failed to connect to Database. Please ensure the input information is correct.", MessageBoxButtons.OK, MessageBoxIcon.Warning);

            }
            return blnGood;
        }

        /// <summary>
        /// Execute nonQuerySQL
        /// </summary>
        /// <param name="SQL">Sql string</param>
        /// <returns>NA</returns>
        public EldeNixErrMsgList ExecuteNonQuery(string SQL)
        {
            EldeNixErrMsgList arList = new EldeNixErrMsgList();
            try
            {


                // Any failure, including a missing connection before ReInitInstance, is returned
                // as exception text; an empty list means the statement ran.
                using (SqlCommand cmd = new SqlCommand())
                {
                    cmd.Connection = this.SmartSQLClientConnection;
                    cmd.CommandText = SQL;
                    cmd.ExecuteNonQuery();
                }
            }
            catch (System.Exception ex)
            {
                arList.Add(ex.ToString());
            }
            return arList;
        }

        /// <summary>
        /// Execute NonQuery SQL
        /// </summary>
        /// <param name="cmd">SqlCommand object</param>
        /// <returns>NA</returns>
        public EldeNixErrMsgList ExecuteNonQuery(SqlCommand cmd)
        {
            EldeNixErrMsgList arList = new EldeNixErrMsgList();
            try
            {
                // Binds the caller's command to this connection and leaves disposing of it to the
                // caller.
                cmd.Connection = SmartSQLClientConnection;
                cmd.ExecuteNonQuery();
            }
            catch (System.Exception ex)
            {
                arList.Add(ex.ToString());
            }
            return arList;
        }

        public string GetPOSCounterDownload()
        {
            string CounterDown;
            using (SqlCommand cmd = new SqlCommand())
            {
                cmd.Connection = this.SmartSQLClientConnection;
                cmd.CommandText = "Select DownCounter From SysSetting WITH (NOLOCK)";
                // Convert.ToString yields an empty string when SysSetting has no row or the column
                // is NULL.
                CounterDown = Convert.ToString(cmd.ExecuteScalar());
            }
            return CounterDown;
        }
        /// <summary>
        /// Get Counter (AcLocationID)
        /// </summary>
        /// <returns>NA</returns>
        public string GetPOSCounterUpload()
        {
            string Counter;
            using (SqlCommand cmd = new SqlCommand())
            {
                cmd.Connection = this.SmartSQLClientConnection;
                cmd.CommandText = "Select UpCounter From SysSetting WITH (NOLOCK)";
                // Same single-value read for UpCounter, with the same empty-string result when
                // there is no row or the value is NULL.
                Counter = Convert.ToString(cmd.ExecuteScalar());
            }
            return Counter;
        }

    }
}
