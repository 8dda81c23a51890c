/*
 * Gives callers an ISmartLicenseMultiDBLoginService without naming the proxy class. Each Create
 * overload constructs a SmartLicenseMultiDBLoginService_Proxy, either from a message and client
 * channel or from an IRemoteService, and returns it through the interface.
 */
using System.Runtime.CompilerServices;
using RemObjects.SDK;
using RemObjects.SDK.Types;
using System.Diagnostics;
using Microsoft.VisualBasic;
using RemObjects.DataAbstract;
using RemObjects.DataAbstract.Server;
namespace GalleFen.SmartIMSLibrary
{
    public class CoSmartLicenseMultiDBLoginService
    {
        #region Constructor

        /// <summary>
        /// The instance constructor does nothing; the class is meant to be used through its static
        /// Create methods.
        /// </summary>
        [DebuggerNonUserCode()]
        public CoSmartLicenseMultiDBLoginService()
	    {
        
	    }
	
        #endregion

        #region "Static methods"
    
        public static ISmartLicenseMultiDBLoginService Create(IMessage aMessage, IClientChannel aClientChannel) 
        {
            return ( new SmartLicenseMultiDBLoginService_Proxy(aMessage, aClientChannel)); 
        }
    
        public static ISmartLicenseMultiDBLoginService Create(IRemoteService aRemoteService) 
        {
            return (new SmartLicenseMultiDBLoginService_Proxy(aRemoteService));
        }
    
        #endregion
    }
}
