/*
 * Factory for ISmartBELDEMEXService clients. Each Create overload builds a
 * SmartBELDEMEXService_Proxy and returns it typed as the interface, so callers never name the
 * proxy class. One overload builds it from a message and client channel, the other around an
 * existing IRemoteService.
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
  public class CoSmartBELDEMEXService
  {
    #region Constructor
    [DebuggerNonUserCode()]
    public CoSmartBELDEMEXService()
	{
	}
	
    #endregion
    
    #region "Static methods"
    
    public static ISmartBELDEMEXService Create(IMessage aMessage, IClientChannel aClientChannel) 
    {
      return ( new SmartBELDEMEXService_Proxy(aMessage, aClientChannel)); 
    }
    
    public static ISmartBELDEMEXService Create(IRemoteService aRemoteService) 
    {
      return (new SmartBELDEMEXService_Proxy(aRemoteService));
    }
    
    #endregion
  }
}
