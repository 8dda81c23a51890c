/*
 * Builds SQL text by substituting values into typed placeholders, then runs it through the shared
 * SmartSQLClient connection. A placeholder is StartChar, a name, EndChar and one type letter, by
 * default @Name#s. Assigning SQL scans the text and records each placeholder's name and type as a
 * row of DtParameter. SetParameter formats a value according to that letter and stores it as
 * literal SQL text in the row, and GenerateScript later splices each stored value into a copy of
 * the SQL in place of its placeholder. Calls must come in that order, because setting SQL again
 * clears every stored value.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;


namespace GalleFen
{
    /// <summary>
    /// For Building Query based on the embedded database
    /// </summary>
    public class SmartSQLClientCommand
    {
        private DataTable FDtMaster;
        /// <summary>
        /// One row per placeholder occurrence, in text order, with ParameterName, Type (the letter
        /// after EndChar) and Value (literal SQL text, DBNull until set). A name used twice gives
        /// two rows.
        /// </summary>
        private DataTable FDtParameter;
        private String FSQL;
        /// <summary>
        /// Working copy that GenerateScript rewrites; the text held in SQL itself is never changed.
        /// </summary>
        private String FGeneratedScript;
        private char FStartChar;
        private char FEndChar;
        /// <summary>
        /// Index in GeneratedScript where the next Replace starts scanning. It moves past each
        /// inserted value, so text inside a value, such as an @ in a string, is never read as a
        /// placeholder, and repeated names are matched left to right.
        /// </summary>
        private int FReplaceFrom;

        /// <summary>
        /// Get or Set the Data Table
        /// </summary>
        public DataTable DtMaster
        {
            get { return FDtMaster; }
            set { FDtMaster = value; }
        }

        /// <summary>
        /// Get or Set the SQL
        /// </summary>
        public string SQL
        {
            get { return FSQL; }
            set
            {
                FSQL = value;
                // Setting SQL drops every parsed placeholder and stored value and reparses with
                // the current StartChar and EndChar. SetParameter must therefore come after SQL is
                // set, and changing the delimiters later does not reparse.
                DtParameter.Rows.Clear();
                ParseParameters(SQL, StartChar, EndChar);
            }
        }

        /// <summary>
        /// Get or Set the generated SQL
        /// </summary>
        private string GeneratedScript
        {
            get { return FGeneratedScript; }
            set { FGeneratedScript = value; }
        }

        /// <summary>
        /// Get or Set DT Parameter
        /// </summary>
        public DataTable DtParameter
        {
            get { return FDtParameter; }
            set { FDtParameter = value; }
        }

        /// <summary>
        /// Get or Set Start Character
        /// </summary>
        public char StartChar
        {
            get { return FStartChar; }
            set { FStartChar = value; }
        }

        /// <summary>
        /// Get or Set End Character
        /// </summary>
        public char EndChar
        {
            get { return FEndChar; }
            set { FEndChar = value; }
        }

        /// <summary>
        /// Constructs a new instance of this class given the values with specifications
        /// </summary>
        /// <param name="sSql">sql statement</param>
        public SmartSQLClientCommand(string sSql)
        {
            // The delimiters and the parameter table must exist before SQL is assigned, because
            // its setter clears the table and parses with these characters.
            StartChar = '@';
            EndChar = '#';

            DtParameter = new DataTable("sqlParameter");
            DtParameter.Columns.Add("ParameterName", typeof(string));
            DtParameter.Columns.Add("Type", typeof(char));
            DtParameter.Columns.Add("Value", typeof(string));
            SQL = sSql;
        }

        /// <summary>
        /// Parses the paramaters
        /// </summary>
        /// <param name="SqlString">The SQL string</param>
        /// <param name="startChar">The start character</param>
        /// <param name="endChar">The end character</param>
        private void ParseParameters(string SqlString, char startChar, char endChar)
        {
            int x, y, char1Pos, char2Pos;
            string strParameterName = "";
            int lenSQL = SqlString.Length;
            char parameterType = new char();

            try
            {
                // Example: for "WHERE A = @Id#s AND B = @Qty#n" this adds rows (Id, s) and (Qty,
                // n), in that order.
                for (x = 0; x <= lenSQL - 1; x++)
                {
                    if (SqlString.Substring(x, 1) == startChar.ToString())
                    {
                        char1Pos = x;
                        char2Pos = -1;
                        // Scans forward from a start character. Meeting another start character
                        // first means this one opens no placeholder, while the first end character
                        // closes the name, and the character after it becomes the type letter.
                        for (y = x + 1; y <= lenSQL - 1; y++)
                        {
                            if (SqlString.Substring(y, 1) == startChar.ToString())
                            {
                                break;
                            }
                            else if (SqlString.Substring(y, 1) == endChar.ToString())
                            {
                                char2Pos = y;
                                // When the end character is the last character of the text,
                                // Substring throws here; the catch shows a message box and parsing
                                // stops, so any later placeholders get no rows.
                                parameterType = Convert.ToChar(SqlString.Substring(y + 1, 1));
                                break;
                            }
                        }
                        if (char2Pos != -1)
                        {
                            // The name is the text strictly between the two delimiters; an empty
                            // name, as in @#s, is still recorded.
                            strParameterName = SqlString.Substring(char1Pos + 1, char2Pos - (char1Pos + 1));
                            SetParameterName(strParameterName, parameterType);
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
        /// Sets the parameter name
        /// </summary>
        /// <param name="parameterName">The parameter name</param>
        /// <param name="parameterType">The parameter type</param>
        private void SetParameterName(string parameterName, char parameterType)
        {
            try
            {
                DataRow nr = DtParameter.NewRow();
                nr["ParameterName"] = parameterName;
                nr["Type"] = parameterType;
                DtParameter.Rows.Add(nr);
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Replace the parameter name
        /// </summary>
        /// <param name="ParameterName">The parameter name</param>
        private void Replace(string ParameterName)
        {
            // Substitutes at most one placeholder per call: the first one at or after FReplaceFrom
            // whose name equals ParameterName. Placeholders with other names are skipped, and
            // nothing changes when the parameter has no value.
            int x, y, char1Pos, char2Pos;
            string strSQL = GeneratedScript;
            int lenSQL;
            string strParameterName = "";
            lenSQL = strSQL.Length;
            char parameterType = new char();

            try
            {
                for (x = FReplaceFrom; x <= lenSQL - 1; x++)
                {
                    if (strSQL.Substring(x, 1) == StartChar.ToString())
                    {
                        char1Pos = x;
                        char2Pos = -1;
                        for (y = x + 1; y <= lenSQL - 1; y++)
                        {
                            if (strSQL.Substring(y, 1) == StartChar.ToString())
                            {
                                break;
                            }
                            else if (strSQL.Substring(y, 1) == EndChar.ToString())
                            {
                                char2Pos = y;
                                parameterType = Convert.ToChar(strSQL.Substring(y + 1, 1));
                                break;
                            }
                        }
                        if (char2Pos != -1)
                        {
                            strParameterName = strSQL.Substring(char1Pos + 1, char2Pos - (char1Pos + 1));
                            
                            // Uses the first row that Select returns for the requested name, the
                            // same row SetParameter writes to, so every occurrence of a repeated
                            // name receives that one value.
                            string selectCondition = String.Format("ParameterName='{0}'", ParameterName);
                            DataRow[] foundRows = DtParameter.Select(selectCondition);
                            // An empty Value, whether DBNull or "", leaves the placeholder in the
                            // text untouched and FReplaceFrom unchanged.
                            if (foundRows[0]["Value"].ToString() != "" & foundRows[0]["ParameterName"].ToString() == strParameterName)
                            {
                                // The value is inserted after the type letter before the
                                // placeholder is removed, so char1Pos and char2Pos still index the
                                // unchanged prefix. Example: @Id#s with @ at 10, # at 13 and value
                                // 'x' inserts at 15, removes 5 characters from 10, leaves 'x' at
                                // 10 and sets FReplaceFrom to 13. Returning right away keeps the
                                // outdated local strSQL from being scanned again.
                                GeneratedScript = GeneratedScript.Insert(char2Pos + 2, foundRows[0]["Value"].ToString());
                                GeneratedScript = GeneratedScript.Remove(char1Pos, (char2Pos - char1Pos) + 2);
                                FReplaceFrom = char1Pos + foundRows[0]["Value"].ToString().Length;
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
        /// Set the parameter name and parameter value
        /// </summary>
        /// <param name="ParamName">The parameter name</param>
        /// <param name="ParamValue">The parameter value</param>
        public void SetParameter(String ParamName, String ParamValue)
        {
            try
            {
                // Values are stored as ready-to-splice SQL literals chosen by the placeholder's
                // type letter; a name that is not in the SQL only produces a message box.
                string selectCondition = String.Format("ParameterName='{0}'", ParamName);
                DataRow[] foundRows = DtParameter.Select(selectCondition);
                if (foundRows.Length > 0)
                {
                    // Single quotes are doubled so the text stays inside its surrounding quotes,
                    // e.g. O'Neil becomes 'O''Neil'.
                    string _value = ParamValue.Replace("'", "''");
                    String ParamType = foundRows[0]["Type"].ToString();
                    if (ParamType == "s" || ParamType == "S")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", _value);
                        return;
                    }
                    else if (ParamType == "n" || ParamType == "N")
                    {
                        // Numbers are parsed and written with the invariant culture, so the
                        // decimal separator is always a dot, and NumberStyles.Float accepts no
                        // thousands separators. Example: "2.50" is stored unquoted as 2.50. Text
                        // that is not a number throws, the catch reports it, and the earlier value
                        // stays.
                        decimal numValue = Decimal.Parse(ParamValue, NumberStyles.Float, CultureInfo.InvariantCulture);
                        foundRows[0]["value"] = numValue.ToString(CultureInfo.InvariantCulture);
                        return;
                    }
                    else if (ParamType == "d" || ParamType == "D")
                    {
                        DateTime myDate = new DateTime();
                        // Dates are parsed from the quote-escaped text using the current culture
                        // and written as a quoted yyyy-MM-dd literal, which drops any time part.
                        myDate = DateTime.Parse(_value);
                        foundRows[0]["value"] = String.Format("'{0}'", myDate.ToString("yyyy-MM-dd"));
                        return;
                    }
                    else if (ParamType == "t" || ParamType == "T")
                    {
                        DateTime myDate = new DateTime();
                        myDate = DateTime.Parse(_value);
                        // Same as the d branch, but the time is kept in 24-hour HH:mm:ss form.
                        foundRows[0]["value"] = String.Format("'{0}'", myDate.ToString("yyyy-MM-dd HH:mm:ss"));
                        return;
                    }
                    else
                    {
                        // Any other type letter is treated like s.
                        foundRows[0]["value"] = String.Format("'{0}'", _value);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Set Parameter for using DateTime
        /// </summary>
        /// <param name="ParamName">NA</param>
        /// <param name="ParamValue">NA</param>
        public void SetParameter(String ParamName, DateTime ParamValue)
        {
            try
            {
                string selectCondition = String.Format("ParameterName='{0}'", ParamName);
                // Same lookup and type dispatch as the string overload, but the DateTime needs no
                // parsing before the d and t formats are applied.
                DataRow[] foundRows = DtParameter.Select(selectCondition);
                if (foundRows.Length > 0)
                {
                    String ParamType = foundRows[0]["Type"].ToString();
                    if (ParamType == "s" || ParamType == "S")
                    {
                        // The s branch and unknown letters quote the DateTime's current-culture
                        // default text.
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                    else if (ParamType == "n" || ParamType == "N")
                    {
                        foundRows[0]["value"] = ParamValue;
                        return;
                    }
                    else if (ParamType == "d" || ParamType == "D")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"));
                        return;
                    }
                    else if (ParamType == "t" || ParamType == "T")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"));
                        return;
                    }
                    else
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Set Parameter for using Integer
        /// </summary>
        /// <param name="ParamName">NA</param>
        /// <param name="ParamValue">NA</param>
        public void SetParameter(String ParamName, int ParamValue)
        {
            try
            {
                string selectCondition = String.Format("ParameterName='{0}'", ParamName);
                DataRow[] foundRows = DtParameter.Select(selectCondition);
                if (foundRows.Length > 0)
                {
                    String ParamType = foundRows[0]["Type"].ToString();
                    if (ParamType == "s" || ParamType == "S")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                    else if (ParamType == "n" || ParamType == "N")
                    {
                        // For n the integer is stored unquoted; for s and other letters it is
                        // wrapped in quotes.
                        foundRows[0]["value"] = ParamValue;
                        return;
                    }
                    else if (ParamType == "d" || ParamType == "D")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"));
                        return;
                    }
                    else if (ParamType == "t" || ParamType == "T")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"));
                        return;
                    }
                    else
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Set Parameter for using double
        /// </summary>
        /// <param name="ParamName">NA</param>
        /// <param name="ParamValue">NA</param>
        public void SetParameter(String ParamName, double ParamValue)
        {
            try
            {
                string selectCondition = String.Format("ParameterName='{0}'", ParamName);
                DataRow[] foundRows = DtParameter.Select(selectCondition);
                if (foundRows.Length > 0)
                {
                    String ParamType = foundRows[0]["Type"].ToString();
                    if (ParamType == "s" || ParamType == "S")
                    {
                        // String.Format here uses the current culture, so the decimal separator
                        // can differ from the n branch below.
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                    else if (ParamType == "n" || ParamType == "N")
                    {
                        // The invariant culture keeps a dot as the decimal separator, e.g. 2.5 is
                        // stored as 2.5.
                        foundRows[0]["value"] = ParamValue.ToString(CultureInfo.InvariantCulture);
                        return;
                    }
                    else if (ParamType == "d" || ParamType == "D")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"));
                        return;
                    }
                    else if (ParamType == "t" || ParamType == "T")
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"));
                        return;
                    }
                    else
                    {
                        foundRows[0]["value"] = String.Format("'{0}'", ParamValue);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Generate the SQL based on the input parameter
        /// </summary>
        /// <param name="sqlstr"></param>
        /// <returns>NA</returns>
        public String GenerateScript(String sqlstr)
        {
            // Starts from the given text and resets FReplaceFrom, because both fields keep their
            // state from the previous call.
            GeneratedScript = sqlstr;
            FReplaceFrom = 0;
            try
            {
                // Rows are visited in parse order, which matches the placeholders' order in the
                // text, so each Replace finds its own occurrence ahead of FReplaceFrom. Example:
                // with Id set to x and Qty to 5, "A = @Id#s AND B = @Qty#n" becomes "A = 'x' AND B
                // = 5".
                foreach (DataRow dr in DtParameter.Rows)
                {
                    Replace(dr["ParameterName"].ToString());
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return GeneratedScript;
        }

        /// <summary>
        /// Execute with no error message
        /// </summary>
        public void ExecuteNonQueryCommand()
        {
            try
            {
                // Runs on the shared SmartSQLClient connection, so its ReInitInstance must have
                // run first; the script is regenerated from SQL and the current values on every
                // call.
                SmartSQLClient.Instance().ExecuteNonQuery(GenerateScript(SQL));
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Error ExecuteNonQueryCommand", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Execute NonQuery with Error Message
        /// </summary>
        /// <param name="strErrorMessage">NA</param>
        public void ExecuteNonQueryCommand(ref string strErrorMessage)
        {
            try
            {
                // strErrorMessage is written only when an exception reaches this catch; otherwise
                // it keeps the caller's value.
                SmartSQLClient.Instance().ExecuteNonQuery(GenerateScript(SQL));
            }
            catch (Exception ex)
            {
                strErrorMessage = "Exception with message: " + ex.Message;
            }
        }

        /// <summary>
        /// Execute DataTable
        /// </summary>
        /// <returns>NA</returns>
        public DataTable ExecuteDataTable()
        {
            DataTable dT = null;
            try
            {
                // SmartSQLClient.ExecuteDataTable does not catch SQL errors, so they arrive here,
                // and the method returns null after the message box.
                dT = SmartSQLClient.Instance().ExecuteDataTable(GenerateScript(SQL));
            }
            catch (Exception ex)
            {
                MessageBox.Show("Exception with message: " + ex.Message, "Error ExecuteDataTable", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return dT;
        }
        /// <summary>
        /// Execute DataTable with error list
        /// </summary>
        /// <param name="eRsc">NA</param>
        /// <returns>NA</returns>
        public DataTable ExecuteDataTable(ref EldeNixErrMsgList eRsc)
        {
            DataTable dT = null;
            try
            {
                // Same as above, except the error is appended to eRsc and null is returned, so the
                // caller can test eRsc.Count before using the result.
                dT = SmartSQLClient.Instance().ExecuteDataTable(GenerateScript(SQL));
            }
            catch (Exception ex)
            {
                eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message);
            }
            return dT;
        }

    }
}
