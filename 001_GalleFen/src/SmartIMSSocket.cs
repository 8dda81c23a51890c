using RemObjects.DataAbstract.Server;

namespace GalleFen
{
    /// <summary>
    /// Points SmartConnectionLib at a server and logs in through its login service. Failures of the
    /// channel are passed on to the caller.
    /// </summary>
    public class SmartIMSSocket
    {
        private static SmartIMSSocket FInstance;

        protected SmartIMSSocket()
        {
        }

        public static SmartIMSSocket Instance()
        {
            if (FInstance == null)
            {
                FInstance = new SmartIMSSocket();
            }
            return FInstance;
        }

        public void InitSocketInstance(string sTargetURL)
        {
            SmartConnectionLib.ResetInstance(sTargetURL, "SmartLicenseService");
        }

        /// <summary>The password is sent as the caller gives it (already encrypted).</summary>
        public bool LoginWithEncryptPassword(string sUserID, string sEncryptPassword, string sConnectionName)
        {
            UserInfo userInfo;
            SmartConnectionLib conn = SmartConnectionLib.Instance();
            bool result = conn.SmartLoginService.Login(sUserID, sEncryptPassword, sConnectionName, out userInfo);
            conn.SmartUserInfo = userInfo;
            return result;
        }
    }
}
