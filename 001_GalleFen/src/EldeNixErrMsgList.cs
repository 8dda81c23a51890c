namespace GalleFen
{
    /// <summary>
    /// The error texts that SmartCommand, SmartConnectionLib and SmartSQLClient collect; it is an
    /// EldeNixStringCollection under the name the callers use.
    /// </summary>
    public class EldeNixErrMsgList : EldeNixStringCollection
    {
    }
}
