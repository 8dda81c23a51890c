/*
 * Login service contract that adds GetConnectionString, which takes a connection name and returns
 * a string, to the members inherited from IMultiDbLoginServiceV5.
 */
using System.Runtime.CompilerServices;
using RemObjects.SDK;
using RemObjects.SDK.Types;
using Microsoft.VisualBasic;
using RemObjects.DataAbstract;
using RemObjects.DataAbstract.Server;



namespace GalleFen.SmartIMSLibrary
{
    public interface ISmartLicenseMultiDBLoginService : IMultiDbLoginServiceV5
    {
        string GetConnectionString(string aConnectionName);
    }
}
