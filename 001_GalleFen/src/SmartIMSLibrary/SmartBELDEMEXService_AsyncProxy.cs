using System;
using System.Runtime.CompilerServices;
#if !COMPACTFRAMEWORK
using Microsoft.VisualBasic;
#endif

using RemObjects.SDK;
using RemObjects.SDK.Types;
#if !COMPACTFRAMEWORK
using RemObjects.DataAbstract;
using RemObjects.DataAbstract.Server;
#endif



namespace GalleFen.SmartIMSLibrary
{
  public class SmartBELDEMEXService_AsyncProxy : SmartLicenseService_AsyncProxy, ISmartBELDEMEXService_Async
  {
    public SmartBELDEMEXService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel)
    {
    }
    
    public SmartBELDEMEXService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel, String aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName)
    {
    }
    
    public SmartBELDEMEXService_AsyncProxy(IRemoteService aRemoteService) : base(aRemoteService)
    {
    }
    
    public SmartBELDEMEXService_AsyncProxy(IRemoteService aRemoteService, String aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName)
    {
    }
    
    #region Overriden Implementation
    
    protected override string __GetInterfaceName()
    {
      return "SmartBELDEMEXService";
    }
    #endregion
  }
}
