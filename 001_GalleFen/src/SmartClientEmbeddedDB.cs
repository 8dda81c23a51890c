using System;
using System.IO;
using System.Xml.Linq;

namespace GalleFen
{
    /// <summary>
    /// The client's local store: keeps the POS database connection in a small XML file beside the program
    /// </summary>
    public class SmartClientEmbeddedDB
    {
        private static SmartClientEmbeddedDB FInstance = null;
        private String FFileName;

        /// <summary>
        /// Get the file that holds the POS connection
        /// </summary>
        public String FileName
        {
            get { return FFileName; }
        }

        /// <summary>
        /// Constructor
        /// </summary>
        private SmartClientEmbeddedDB()
        {
            FFileName = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmartClientEmbeddedDB.xml");
        }

        /// <summary>
        /// Retrieve the Default instance
        /// </summary>
        /// <returns>SmartClientEmbeddedDB</returns>
        public static SmartClientEmbeddedDB Instance()
        {
            if (FInstance == null)
            {
                FInstance = new SmartClientEmbeddedDB();
            }
            return FInstance;
        }

        public String retrievePOSConnectionString()
        {
            return RetrievePOSConnectionValue("ConnectionString", "");
        }

        public String retrievePOSConnectionDatabaseInstanceName()
        {
            return RetrievePOSConnectionValue("Server", "");
        }

        public String retrievePOSConnectionDatabaseName()
        {
            return RetrievePOSConnectionValue("Database", "");
        }

        public String retrievePOSConnectionUserName()
        {
            return RetrievePOSConnectionValue("UserName", "");
        }

        public String retrievePOSConnectionPassword()
        {
            return RetrievePOSConnectionValue("Password", "");
        }

        /// <summary>
        /// Y when the connection uses Windows (integrated) security, else N
        /// </summary>
        public String retrievePOSConnectionIsIntegratedSecurity()
        {
            return RetrievePOSConnectionValue("IsIntegratedSecurity", "N");
        }

        /// <summary>
        /// Save the POS connection, replacing the one saved before
        /// </summary>
        public void UpdatePOSConnectionInfo(String strServer, String strDatabase, String strUserName, String strPassword,
            String strIsIntegratedYN, String strConnectionString)
        {
            XElement posConnection = new XElement("POSConnection",
                new XElement("Server", strServer),
                new XElement("Database", strDatabase),
                new XElement("UserName", strUserName),
                new XElement("Password", strPassword),
                new XElement("IsIntegratedSecurity", strIsIntegratedYN),
                new XElement("ConnectionString", strConnectionString));
            new XDocument(new XElement("SmartClientEmbeddedDB", posConnection)).Save(FileName);
        }

        /// <summary>
        /// Read one value of the saved POS connection
        /// </summary>
        /// <param name="strName">NA</param>
        /// <param name="strDefault">the value when nothing is saved</param>
        private String RetrievePOSConnectionValue(String strName, String strDefault)
        {
            if (!File.Exists(FileName))
            {
                return strDefault;
            }
            XElement posConnection = XDocument.Load(FileName).Root.Element("POSConnection");
            XElement value = posConnection == null ? null : posConnection.Element(strName);
            return value == null ? strDefault : value.Value;
        }
    }
}
