/*
 * Turns SQL text with typed placeholders into literal SQL and runs it through a remote data
 * service. SmartCommand parses placeholders when SQL is set. A placeholder is the start char, a
 * name, the end char and one type letter, by default @name#s, and each one becomes a row in a
 * parameter table. SetParameter stores a finished SQL literal for a name, and GenerateScript
 * substitutes those literals left to right into a working copy of the text. The two Execute
 * methods send that text through the SmartConnectionLib singleton, whose one instance holds a
 * channel, a message and service proxies that every command shares. Setting SQL again wipes all
 * stored values, so values must be set after the text.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using RemObjects.SDK;

using System.Windows;
using System.Windows.Forms;

namespace GalleFen
{
    /// <summary>
    /// Holds one SQL template and its parameter table. Parsing on assignment, value formatting in
    /// SetParameter and substitution in GenerateScript all work on DtParameter, whose rows stay in
    /// the order the placeholders appear in the text.
    /// </summary>
    public class SmartCommand
    {
        private DataTable FDtMaster;
        public DataTable DtMaster
        {
            set { FDtMaster = value; }
            get { return FDtMaster; }
        }

        private string FSQL;
        public string SQL
        {
            // Assigning the text clears every row, including stored values, and reparses with the
            // current StartChar and EndChar. Changing those characters later does not reparse, yet
            // Replace reads them again when the script is generated.
            set
            {
                FSQL = value;
                DtParameter.Rows.Clear();
                ParseParameters(SQL, StartChar, EndChar);
            }
            get { return FSQL; }
        }

        /// <summary>
        /// Working copy that Replace edits in place, one placeholder per call. It starts as the
        /// string given to GenerateScript and ends as the returned SQL.
        /// </summary>
        private string FGeneratedScript;
        private string GeneratedScript
        {
            set { FGeneratedScript = value; }
            get { return FGeneratedScript; }
        }

        private char FStartChar;
        private char FEndChar;
        /// <summary>
        /// Index in GeneratedScript where the next Replace starts scanning. It moves past each
        /// inserted value, so text inside a value is never taken for a placeholder. It only moves
        /// forward, which is why the parameter rows must follow the order of the text.
        /// </summary>
        private int FReplaceFrom;
        /// <summary>
        /// One row per placeholder occurrence found by ParseParameters: its name, the single type
        /// letter after the end char, and Value, the finished SQL literal, which is null until
        /// SetParameter runs. A name used twice in the text yields two rows.
        /// </summary>
        private DataTable FDtParameter;
        public DataTable DtParameter
        {
            set
            {
                FDtParameter = value;
            }
            get { return FDtParameter; }
        }
        public char StartChar
        {
            set { FStartChar = value; }
            get { return FStartChar; }
        }

        public char EndChar
        {
            set { FEndChar = value; }
            get { return FEndChar; }
        }

        /// <summary>
        /// The delimiters and the table columns must exist before SQL is assigned, because the SQL
        /// setter clears DtParameter and parses with StartChar and EndChar.
        /// </summary>
        public SmartCommand(string sSql)
        {
            StartChar = '@';
            EndChar = '#';
           
            DtParameter = new DataTable("sqlParameter");
            DtParameter.Columns.Add("ParameterName", typeof(System.String));
            DtParameter.Columns.Add("Type", typeof(System.Char));
            DtParameter.Columns.Add("Value", typeof(System.String));

                   
            SQL = sSql;
        }

        private void ParseParameters(string SqlString, char startChar, char endChar)
        {
            int i, j, ParamStartPosition, ParamEndPosition, strLen;
            string sParam = "";
            strLen = SqlString.Length;

            char theType = new char();//d = date, t = datetime, s = string,

            try
            {
                for (i = 0; i <= (strLen - 1); i++)
                {
                    if (SqlString.Substring(i, 1) == Convert.ToString(startChar))
                    {
                        ParamStartPosition = i;
                        ParamEndPosition = -1;

                        for (j = (i + 1); j <= (strLen - 1); j++)
                        {
                            if (SqlString.Substring(j, 1) == Convert.ToString(startChar))
                            {

                                break;
                            }
                            if (SqlString.Substring(j, 1) == Convert.ToString(endChar))
                            {
                                ParamEndPosition = j;
                                // When the end char is the last character there is no type letter,
                                // so Substring throws. The catch then shows a message box and
                                // parsing stops, and later placeholders get no rows.
                                theType = Convert.ToChar(SqlString.Substring(j + 1, 1));
                                break;
                            }

                        }

                        // A start char with no end char before the next start char or the end of
                        // the text adds no row.
                        if (ParamEndPosition != -1)
                        {
                            sParam = SqlString.Substring(ParamStartPosition + 1, ParamEndPosition - (ParamStartPosition + 1));
                            SetParameterName(sParam, theType);
                        }                 

                    }                
                

                }
            }
            catch (Exception ex)
            {
                // Errors are shown to the user instead of being thrown, so the caller gets no
                // exception and a parameter table filled only up to the failure.
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error " , MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// Appends a row whose Value is empty. Rows are never merged, so the table order mirrors
        /// the order of the placeholders in the text.
        /// </summary>
        private void SetParameterName(string parameterName, char parameterType)
        {
            try
            {

                

                DataRow newRow = DtParameter.NewRow();

                newRow["ParameterName"] = parameterName;
                newRow["Type"] = parameterType;

                DtParameter.Rows.Add(newRow);

            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }     

        /// <summary>
        /// Fills one placeholder for the given name: the first one at or after FReplaceFrom whose
        /// name matches, then it returns. If the name has no non-null value, the scan stops at the
        /// first placeholder it meets. If the value is an empty string, no placeholder matches. In
        /// either case the text and FReplaceFrom stay as they were, so the placeholder remains in
        /// the output.
        /// </summary>
        private void Replace(string ParameterName)
        {

            int i, j, ParamStartPosition, ParamEndPosition, strLen;
            // strSQL and strLen are a snapshot taken before the edit. They stay usable because the
            // method returns right after it changes GeneratedScript.
            string strSQL = GeneratedScript;
            
            strLen = strSQL.Length;            
            string sParam = "";
            char theType = new char();

            try                
            {
                for (i = FReplaceFrom; i <= (strLen - 1); i++)
                {                   
                    if (strSQL.Substring(i, 1) == Convert.ToString(StartChar))
                    {
                        
                        ParamStartPosition = i;
                        ParamEndPosition = -1;

                        for (j = (i + 1); j <= (strLen - 1); j++)
                        {                            
                            if (strSQL.Substring(j, 1) == Convert.ToString(StartChar))
                            {                                
                                break;
                            }
                            if (strSQL.Substring(j, 1) == Convert.ToString(EndChar))
                            {

                                ParamEndPosition = j;
                                theType = Convert.ToChar(strSQL.Substring(j + 1, 1));
                                break;
                            }
                        }
                        if (ParamEndPosition != -1)
                        {
                            sParam = strSQL.Substring(ParamStartPosition + 1, ParamEndPosition - (ParamStartPosition + 1));

                            // The lookup uses the requested name, not the placeholder just found.
                            // Only rows that already hold a value qualify, so with duplicate names
                            // the first row, the one SetParameter filled, supplies the literal for
                            // every occurrence.
                            string strFilter = string.Format("ParameterName='{0}' And Value Is Not Null", ParameterName);

                            DataRow[] TargetData = DtParameter.Select(strFilter);

                            // No valued row for this name: stop scanning, and GenerateScript moves
                            // on to the next row.
                            if (TargetData.Length <= 0)
                            {
                                break;
                            }
                            
                            // A placeholder with another name is passed over, and the outer loop
                            // goes on to the next start char.
                            if ((TargetData[0]["Value"].ToString() != "" && (TargetData[0]["ParameterName"].ToString() == sParam)))
                            {
                                // Insert puts the value right after the type letter before Remove
                                // cuts the start char, name, end char and letter, so Remove can
                                // still use the original positions. Example: in "WHERE id=@id#n"
                                // with value 5, the start is 9 and the end is 12. Insert at 14
                                // gives "WHERE id=@id#n5", Remove(9, 5) gives "WHERE id=5", and
                                // FReplaceFrom becomes 9 + 1 = 10.
                                GeneratedScript = GeneratedScript.Insert((ParamEndPosition + 2), Convert.ToString(TargetData[0]["Value"]));
                                GeneratedScript = GeneratedScript.Remove(ParamStartPosition, ((ParamEndPosition - ParamStartPosition) + 2));
                                FReplaceFrom = ParamStartPosition + Convert.ToString(TargetData[0]["Value"]).Length;
                                return;
                            }
                         
                        }

                    }                
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }
        /// <summary>
        /// Turns a text value into the SQL literal stored in Value, chosen by the type letter of
        /// the first row with that name. Single quotes are doubled before quoting, so it's becomes
        /// 'it''s' for type s. A null argument becomes the bare word NULL for every type letter,
        /// while the text "NULL" passed for type s is quoted like any other string.
        /// </summary>
        public void SetParameter(string ParamName, string ParamValue)
        {
            string strFilter;
            DataRow[] TargetData;
            
            try
            {
                bool bIsNull = ParamValue == null;
                if (bIsNull)
                {
                    ParamValue = "NULL";
                }

                strFilter = string.Format("ParameterName='{0}'", ParamName);
                TargetData = DtParameter.Select(strFilter);
                
                if (TargetData.Length > 0)
                {
                    string ReplaceStr = ParamValue.Replace("'", "''"); 
                    switch (TargetData[0]["Type"].ToString())
                    {
                        case "s":
                        case "S":
                            TargetData[0]["value"] = bIsNull ? "NULL" : string.Format("'{0}'", ReplaceStr); break;
                        case "n":
                        case "N":
                            {
                                // For n, an empty string or the word NULL in any letter case gives
                                // a bare NULL; a null argument reaches this check as "NULL" from
                                // the step above.
                                if (ReplaceStr == string.Empty || string.Equals(ReplaceStr, "NULL", StringComparison.OrdinalIgnoreCase))
                                {
                                    TargetData[0]["value"] = "NULL";
                                }
                                else
                                {
                                    decimal dNumber;
                                    // The invariant-culture Float parse only validates; the stored
                                    // literal is the trimmed input itself. So "1.5" is accepted
                                    // and stored as 1.5, while "1,5" fails, and the
                                    // FormatException ends in the message box below with Value
                                    // unchanged.
                                    if (!decimal.TryParse(ReplaceStr, NumberStyles.Float, CultureInfo.InvariantCulture, out dNumber))
                                    {
                                        throw new FormatException(string.Format("Value for numeric parameter {0} is not a valid number", ParamName));
                                    }
                                    TargetData[0]["value"] = ReplaceStr.Trim();
                                }
                                break;
                            }
                        case "d":
                        case "D":
                            {
                                if (bIsNull || ReplaceStr == string.Empty)
                                {
                                    TargetData[0]["value"] = "NULL";
                                }
                                else
                                {
                                    DateTime dtDate = new DateTime();
                                    // DateTime.Parse uses the current culture, so which input
                                    // forms are accepted depends on the machine settings. The
                                    // result is written in the yyyy-MM-dd pattern inside single
                                    // quotes.
                                    dtDate = DateTime.Parse(ReplaceStr);
                                    TargetData[0]["value"] = string.Format("'{0}'", dtDate.ToString("yyyy-MM-dd"));
                                }
                                break;
                            }
                        case "t":
                        case "T":
                            {
                                if (bIsNull || ReplaceStr == string.Empty)
                                {
                                    TargetData[0]["value"] = "NULL";
                                }
                                else
                                {
                                    DateTime dtTime = new DateTime();
                                    // Same as d, but the time is kept as HH:mm:ss on a 24-hour
                                    // clock.
                                    dtTime = DateTime.Parse(ReplaceStr);
                                    TargetData[0]["value"] = string.Format("'{0}'", dtTime.ToString("yyyy-MM-dd HH:mm:ss"));
                                }
                                break;
                            }
                        // Unknown type letters are quoted like strings.
                        default: TargetData[0]["value"] = bIsNull ? "NULL" : string.Format("'{0}'", ReplaceStr); break;
                    }
                }
                else
                {
                    // A name that does not occur in the command is reported in a message box;
                    // nothing is stored and no exception reaches the caller.
                    MessageBox.Show(string.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);

            }
        }

        /// <summary>
        /// Formats a DateTime by the type letter. d and t give quoted dates in fixed patterns, s
        /// and unknown letters quote the value's default text, and n stores the value without
        /// quotes.
        /// </summary>
        public void SetParameter(string ParamName, DateTime ParamValue)
        {
            string strFilter;
            DataRow[] TargetData;
            
            try
            {
                strFilter = string.Format("ParameterName='{0}'", ParamName);
                TargetData = DtParameter.Select(strFilter);

                if (TargetData.Length > 0)
                {
                    switch (TargetData[0]["Type"].ToString())
                    {
                        case "s":
                        case "S":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                        case "n":
                        case "N":
                            TargetData[0]["value"] = ParamValue; break;
                        case "d":
                        case "D":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd")); break;
                        case "t":
                        case "T":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss")); break;
                        default: TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                    }
                }
                else
                {
                    MessageBox.Show(string.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// For s and unknown letters the number is quoted; for n it is stored bare, so it appears
        /// unquoted in the script.
        /// </summary>
        public void SetParameter(string ParamName, int ParamValue)
        {
            string strFilter;
            DataRow[] TargetData;
            
            try
            {
                strFilter = string.Format("ParameterName='{0}'", ParamName);
                TargetData = DtParameter.Select(strFilter);

                if (TargetData.Length > 0)
                {
                    switch (TargetData[0]["Type"].ToString())
                    {
                        case "s":
                        case "S":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                        case "n":
                        case "N":
                            TargetData[0]["value"] = ParamValue; break;
                        case "d":
                        case "D":
                            TargetData[0]["value"] =
                                string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd")); break;
                        case "t":
                        case "T":
                            TargetData[0]["value"] =
                                string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss")); break;
                        default: TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                    }
                }
                else
                {
                    MessageBox.Show(string.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// For n the number is written with the invariant culture, so the decimal separator is a
        /// period whatever the machine culture: 2.5 stays 2.5. For s and unknown letters the quoted
        /// text uses the current culture.
        /// </summary>
        public void SetParameter(string ParamName, double ParamValue)
        {
            string strFilter;
            DataRow[] TargetData;
            
            
            try
            {
                strFilter = string.Format("ParameterName='{0}'", ParamName);
                TargetData = DtParameter.Select(strFilter);

                if (TargetData.Length > 0)
                {
                    switch (TargetData[0]["Type"].ToString())
                    {
                        case "s":
                        case "S":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                        case "n":
                        case "N":
                            TargetData[0]["value"] = ParamValue.ToString(CultureInfo.InvariantCulture); break;
                        case "d":
                        case "D":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd")); break;
                        case "t":
                        case "T":
                            TargetData[0]["value"] = string.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss")); break;
                        default: TargetData[0]["value"] = string.Format("'{0}'", ParamValue); break;
                    }
                }
                else
                {
                    MessageBox.Show(string.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }       
        
        /// <summary>
        /// Resets the working copy and FReplaceFrom, then calls Replace once per row in table
        /// order, so each row fills at most one placeholder. The rows come from parsing SQL, so the
        /// string passed in is expected to be that same text, and both Execute methods pass SQL
        /// itself. Stored values are left in place, so calling the method again builds the same
        /// script.
        /// </summary>
        public string GenerateScript(string sqlstr)
        {
            
            GeneratedScript = sqlstr;
            FReplaceFrom = 0;
            try
            {                
                foreach (DataRow row in DtParameter.Rows)
                {
                    Replace(Convert.ToString(row["ParameterName"]));

                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return GeneratedScript;

        }

        /// <summary>
        /// Builds the script from SQL and runs it through the shared connection. Failures of the
        /// service call are added to eRsc inside DBExecuteSQL; this catch covers failures outside
        /// it, such as building the singleton. In either case 0 is returned.
        /// </summary>
        public int ExecuteNonQueryCommand(ref EldeNixErrMsgList eRsc)
        {
            int iResult=0;
            try
            {
                iResult=SmartConnectionLib.Instance().DBExecuteSQL(GenerateScript(SQL),ref eRsc);

            }
            catch (Exception ex)
            {
                eRsc.Add("ExecuteNonQueryCommand Exception with message: " + ex.Message);
            }
            return iResult;
        }


        /// <summary>
        /// Same flow for a query, with the table named result. A failed service call still returns
        /// a table from DBGetTableFromSQL; null comes back only when an exception reaches this
        /// catch.
        /// </summary>
        public DataTable ExecuteDataTable(ref  EldeNixErrMsgList eRsc)
        {
            DataTable result = null;
            try
            {
                result = SmartConnectionLib.Instance().DBGetTableFromSQL("result", GenerateScript(SQL), ref eRsc,-1);
                
            }
            catch (Exception ex)
            {
                eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message);
            }
            return result;
        
        }






    }



    /// <summary>
    /// Holds the remote connection objects for the whole process. The constructors are protected,
    /// so callers go through Instance or ResetInstance, and both the instance and the client
    /// channel live in static fields.
    /// </summary>
    public class SmartConnectionLib
    {
        private static SmartConnectionLib FInstance;
        private string FServerURL;
        private string FServiceName;
        public string ServerURL
        {
            set {FServerURL=value;}
            get {return FServerURL;}
        }
        public string ServiceName
        {
            set {FServiceName=value;}
            get {return FServiceName;}
        }
        private SmartIMSLibrary.ISmartLicenseMultiDBLoginService FSmartLoginService;
        private RemObjects.DataAbstract.Server.UserInfo FSmartUserInfo;
        public SmartIMSLibrary.ISmartLicenseMultiDBLoginService SmartLoginService
        {
            set { FSmartLoginService = value; }
            get { return FSmartLoginService; }
        }
        public RemObjects.DataAbstract.Server.UserInfo SmartUserInfo
        {
            set { FSmartUserInfo = value; }
            get { return FSmartUserInfo; }
        }

        
        private RemObjects.SDK.RemoteService FSmartRemoteService;
        public RemObjects.SDK.RemoteService SmartRemoteService
        {
            set { FSmartRemoteService = value; }
            get { return FSmartRemoteService; }
        }

        /// <summary>
        /// Static, so each constructor call replaces the one channel every piece of code sees.
        /// ResetInstance retargets it through this field.
        /// </summary>
        private static RemObjects.SDK.IpHttpClientChannel FSmartClientChannel;
        public static RemObjects.SDK.IpHttpClientChannel SmartClientChannel
        {
            set { FSmartClientChannel = value; }
            get { return FSmartClientChannel; }
        }
        private RemObjects.DataAbstract.Bin2DataStreamer FSmartBinDataStreamer;
        public RemObjects.DataAbstract.Bin2DataStreamer SmartBinDataStreamer
        {
            set { FSmartBinDataStreamer = value; }
            get { return FSmartBinDataStreamer; }
        }
        private RemObjects.SDK.BinMessage FSmartMessage;
        public RemObjects.SDK.BinMessage SmartMessage
        {
            set { FSmartMessage = value; }
            get { return FSmartMessage; }
        }

        private RemObjects.DataAbstract.RemoteDataAdapter FSmartRemoteAdapter;
        public RemObjects.DataAbstract.RemoteDataAdapter SmartRemoteDataAdapter
        {
            set { FSmartRemoteAdapter = value; }
            get { return FSmartRemoteAdapter; }
        }
        private SmartIMSLibrary.ISmartLicenseService FSmartDynamicSQL;
        public SmartIMSLibrary.ISmartLicenseService SmartDynamicSQL
        {
            set { FSmartDynamicSQL = value; }
            get { return FSmartDynamicSQL; }
        }



        /// <summary>
        /// Fields start as null on a new object, so both checks always apply the defaults. The
        /// wiring puts the channel and message into the remote service, and the service and the
        /// binary streamer into the adapter. Both proxies are created over the same message and
        /// channel, so every call shares one channel.
        /// </summary>
        protected SmartConnectionLib() 
        {
               if (string.IsNullOrEmpty(ServerURL))
                   {    
                       ServerURL = "http://appserver.example:8000/bin";
               }   
               if (string.IsNullOrEmpty(ServiceName))
               {
                   ServiceName = "SmartLicenseService";
               }
               
                    FSmartRemoteService = new RemObjects.SDK.RemoteService();
                    FSmartClientChannel = new RemObjects.SDK.IpHttpClientChannel();
                    FSmartMessage = new RemObjects.SDK.BinMessage();
                    FSmartBinDataStreamer = new RemObjects.DataAbstract.Bin2DataStreamer();
                    FSmartRemoteAdapter = new RemObjects.DataAbstract.RemoteDataAdapter();

                    FSmartClientChannel.TargetUrl = ServerURL;
                    // Pooling is turned on and the timeout is set to 300 in the channel's own
                    // unit; the second constructor sets neither.
                    FSmartClientChannel.UseConnectionPooling = true;
                    FSmartClientChannel.Timeout = 300;
                    
                    // Messages are compressed and their size is not capped.
                    FSmartMessage.UseCompression = true;
                    FSmartMessage.EnforceMaxMessageSize = false;
                   

                    FSmartRemoteService.ServiceName = ServiceName;
                    FSmartRemoteService.Channel = FSmartClientChannel;
                    FSmartRemoteService.Message = FSmartMessage;

                    FSmartRemoteAdapter.RemoteService = FSmartRemoteService;
                    FSmartRemoteAdapter.DataStreamer = FSmartBinDataStreamer;

                    FSmartRemoteAdapter.DynamicSelect = true;
                    FSmartDynamicSQL= SmartIMSLibrary.CoSmartBELDEMEXService.Create(FSmartMessage, FSmartClientChannel);
                    FSmartLoginService = SmartIMSLibrary.CoSmartLicenseMultiDBLoginService.Create(SmartMessage, SmartClientChannel);
                

        }

        /// <summary>
        /// Uses the URL and service name exactly as given, with no default for empty values; the
        /// rest of the wiring matches the default constructor.
        /// </summary>
        protected SmartConnectionLib(string sTargetURL, string sServiceName) 
        {          
               ServerURL=sTargetURL;
               ServiceName=sServiceName;

                FSmartRemoteService = new RemObjects.SDK.RemoteService();
                FSmartClientChannel = new RemObjects.SDK.IpHttpClientChannel();
                FSmartMessage = new RemObjects.SDK.BinMessage();
                FSmartBinDataStreamer = new RemObjects.DataAbstract.Bin2DataStreamer();
                FSmartRemoteAdapter = new RemObjects.DataAbstract.RemoteDataAdapter();

                FSmartClientChannel.TargetUrl = ServerURL;                    

                FSmartMessage.UseCompression = true;
                FSmartMessage.EnforceMaxMessageSize = false;

                FSmartRemoteService.ServiceName = ServiceName;
                FSmartRemoteService.Channel = FSmartClientChannel;
                FSmartRemoteService.Message = FSmartMessage;

                FSmartRemoteAdapter.RemoteService = FSmartRemoteService;
                FSmartRemoteAdapter.DataStreamer = FSmartBinDataStreamer;

                FSmartRemoteAdapter.DynamicSelect = true;
                FSmartDynamicSQL = SmartIMSLibrary.CoSmartBELDEMEXService.Create(FSmartMessage, FSmartClientChannel);
                FSmartLoginService = SmartIMSLibrary.CoSmartLicenseMultiDBLoginService.Create(SmartMessage, SmartClientChannel);


        }

         /// <summary>
         /// Creates the object on first use with the default URL and service name, and returns that
         /// same object on every later call.
         /// </summary>
         public static SmartConnectionLib Instance()
                {
                    if (FInstance == null)
                    {
                        FInstance = new SmartConnectionLib();
                    }
                    return FInstance;
                }        

                /// <summary>
                /// With no instance yet, it builds one from the arguments. Otherwise it keeps every
                /// existing object and only retargets the shared channel and renames the remote
                /// service. The two proxies were created over that same channel object and are not
                /// recreated, and the pooling and timeout settings stay as they were.
                /// </summary>
                public static SmartConnectionLib ResetInstance(string sTargetURL,string sServiceName)
                {
                    if (FInstance == null)
                    {
                        FInstance = new SmartConnectionLib(sTargetURL, sServiceName);
                    }
                    else
                    {
                    FSmartClientChannel.TargetUrl=sTargetURL;
                    FInstance.ServerURL=sTargetURL;
                    FInstance.ServiceName=sServiceName;
                    FInstance.SmartRemoteService.ServiceName=sServiceName;
                    }
                    return FInstance;
                }        

                /// <summary>
                /// Runs the query on the service and reads the binary result into a new table named
                /// sTableName, taking the data set named SQLResult. iMaxRecords is passed through
                /// unchanged and defaults to -1. On any failure the message goes into eRsc and the
                /// table is still returned, never null.
                /// </summary>
                public DataTable DBGetTableFromSQL(string sTableName, string sSQL,ref EldeNixErrMsgList eRsc, int iMaxRecords=-1 )
                {
                    DataTable dt = new DataTable(sTableName);
                    try
                    {
                        
                        RemObjects.SDK.Types.Binary Result = SmartDynamicSQL.CustomSQLGetData(sSQL, true,iMaxRecords);
                        
                        FSmartBinDataStreamer.ReadDataTable(Result, "SQLResult", dt, true, true);                        
                        

                    }
                    catch (Exception ex)
                    {
                        eRsc.Add("DBGetTableFromSQL Exception with message: " + ex.Message);
                    }
                    return dt;
                }

                /// <summary>
                /// Sends a statement that returns no rows and passes back the service's integer
                /// result. On failure the message is added to eRsc and 0 is returned, so callers
                /// check eRsc to tell a failure from a zero result.
                /// </summary>
                public int DBExecuteSQL(string sSQL,ref EldeNixErrMsgList eRsc)
                {
                    int iResult=0;
                    try
                    {
                        
                        iResult = SmartDynamicSQL.CustomSQLExecuteCommand(sSQL);
                    }
                    catch (Exception ex)
                    {
                        eRsc.Add("DBExecuteSQL Exception with message: " + ex.Message);
                    }
                    return iResult;
                }



 
    }
}
