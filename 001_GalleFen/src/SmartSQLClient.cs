/*
 * Holds one process-wide SQL Server connection and runs raw SQL text or caller-built commands on
 * it. Callers first call ReInitInstance, which disposes any previous connection, builds a new one
 * and opens it. Instance() then hands that same object to every caller, and the ADO.NET query
 * methods all reuse its open connection rather than opening their own. The non-query methods
 * return errors as a message list, while ExecuteDataTable and the counter lookups let exceptions
 * reach the caller. GetPOSCounterCompanyUpload chains two lookups: the upload counter read on this
 * connection becomes the filter of a parameterised company query.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalleFen
{
    /// <summary>
    /// For Querying the embedded database
    /// </summary>
    public class SmartSQLClient
    {
        /// <summary>
        /// Shared instance, replaced wholesale by ReInitInstance, so a reference taken earlier
        /// keeps pointing at the old object and its disposed connection.
        /// </summary>
        private static SmartSQLClient FInstance = null;
        private String FSmartSQLClientConnectionString;
        private SqlConnection FSmartSQLClientConnection;
        private SqlCommand FSmartSQLClientCommand;
        private SqlTransaction FSmartSQLClientTransaction = null;
        private SqlDataAdapter FSmartSQLClientDataAdapter;

        /// <summary>
        /// Get or set the connectionString
        /// </summary>
        public String SmartSQLClientConnectionString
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
        private SmartSQLClient()
        {
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="strConnectionString">NA</param>
        private SmartSQLClient(String strConnectionString)
        {
            // The connection is opened at once through TestConnection. If that fails, a message
            // box is shown and the object is still created, with a closed connection.
            FSmartSQLClientConnectionString = strConnectionString;
            FSmartSQLClientConnection = new SqlConnection(SmartSQLClientConnectionString);
            TestConnection();
        }

        /// <summary>
        /// Retrieve the Default instance
        /// </summary>
        /// <returns>SmartSQLClient</returns>
        public static SmartSQLClient Instance()
        {
            // The parameterless constructor sets no connection string or connection, so queries
            // only work once ReInitInstance has installed a connected instance.
            if (FInstance == null)
            {
                FInstance = new SmartSQLClient();
            }
            return FInstance;
        }

        /// <summary>
        /// ReInitialize the default instance for another database connection
        /// </summary>
        /// <param name="strConnectionString">NA</param>
        public static void ReInitInstance(String strConnectionString)
        {
            // The old connection is disposed before the new instance replaces it, so the previous
            // session is released even if the new connection then fails to open.
            if (FInstance != null && FInstance.SmartSQLClientConnection != null)
            {
                FInstance.SmartSQLClientConnection.Dispose();
            }
            FInstance = new SmartSQLClient(strConnectionString);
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
            // Same as the overload above, but the connection string comes from
            // SmartClientEmbeddedDB's POS connection string.
            FInstance = new SmartSQLClient(SmartClientEmbeddedDB.Instance().retrievePOSConnectionString());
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
                // Close comes first so the test can be repeated on an already open connection,
                // where a second Open would throw.
                SmartSQLClientConnection.Close();
                SmartSQLClientConnection.Open();
                blnGood = true;

            }
            catch (System.Exception ex)
            {
                blnGood = false;
                // Failure is reported to the user here and signalled by the false return value; no
                // exception leaves this method.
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


                // Any failure, including a null connection before ReInitInstance, is caught and
                // returned as full exception text, so an empty list means the statement ran.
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
                // The caller's command is bound to the shared connection and is not disposed here;
                // the caller keeps ownership of it and its parameters.
                cmd.Connection = SmartSQLClientConnection;
                cmd.ExecuteNonQuery();
            }
            catch (System.Exception ex)
            {
                arList.Add(ex.ToString());
            }
            return arList;
        }

        /// <summary>
        /// Execute DataTable
        /// </summary>
        /// <param name="strSQL"></param>
        /// <returns>NA</returns>
        public DataTable ExecuteDataTable(string strSQL)
        {
            DataTable dtResult;

            // There is no catch here, so SQL errors reach the caller. Only the first result set is
            // returned; a statement that yields no result set leaves the DataSet without tables,
            // and ds.Tables[0] then throws.
            using (DataSet ds = new DataSet("dsSQL"))
            {
                using (SqlCommand cmd = new SqlCommand())
                {
                    cmd.Connection = this.SmartSQLClientConnection;
                    cmd.CommandText = strSQL;

                    using (SqlDataAdapter da = new SqlDataAdapter(cmd))
                    {
                        da.Fill(ds);
                    }

                    dtResult = ds.Tables[0];
                }
            }
            return dtResult;
        }

        public String GetPOSCounterDownload()
        {
            string CounterDown;
            using (SqlCommand cmd = new SqlCommand())
            {
                cmd.Connection = this.SmartSQLClientConnection;
                // ExecuteScalar reads the first column of the first row, and Convert.ToString
                // turns a missing row (null) or a NULL value into an empty string.
                cmd.CommandText = "Select DownCounter From SysSetting WITH (NOLOCK)";
                CounterDown = Convert.ToString(cmd.ExecuteScalar());
            }
            return CounterDown;
        }
        /// <summary>
        /// Get Counter (AcLocationID)
        /// </summary>
        /// <returns>NA</returns>
        public String GetPOSCounterUpload()
        {
            string Counter;
            using (SqlCommand cmd = new SqlCommand())
            {
                cmd.Connection = this.SmartSQLClientConnection;
                cmd.CommandText = "Select UpCounter From SysSetting WITH (NOLOCK)";
                // Same single-value read for UpCounter; GetPOSCounterCompanyUpload passes this
                // value straight into its AcLocationID filter.
                Counter = Convert.ToString(cmd.ExecuteScalar());
            }
            return Counter;
        }
        /// <summary>
        /// Get Counter (AcCompanyID)
        /// </summary>
        /// <returns>NA</returns>
        public String GetPOSCounterCompanyUpload()
        {
            SmartCommand sCom;
            DataTable dt;
            EldeNixErrMsgList arListError = new EldeNixErrMsgList();

            // The placeholder is written in the @name#type form, and its value is the upload
            // counter read on this same instance.
            sCom = new SmartCommand("Select AcCompanyID From AcLocation WITH (NOLOCK) WHERE AcLocationID = @AcLocationID#s");
            sCom.SetParameter("AcLocationID", GetPOSCounterUpload());
            dt = sCom.ExecuteDataTable(ref arListError);
            // Any collected error is raised as an EldeNixException carrying the list's Text,
            // instead of being returned as ExecuteNonQuery does.
            if (arListError.Count > 0)
            {
                throw new EldeNixException(arListError.Text);
            }

            string Counter;

            // Takes the first column of the first row, or an empty string when no AcLocation row
            // matches.
            Counter = dt.Rows.Count > 0 ? dt.Rows[0][0].ToString() : "";

            return Counter;
        }
    }
}
