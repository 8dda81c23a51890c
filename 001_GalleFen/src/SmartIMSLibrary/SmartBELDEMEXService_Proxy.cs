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
  public class SmartBELDEMEXService_Proxy : SmartLicenseService_Proxy, ISmartBELDEMEXService
  {
    
    public SmartBELDEMEXService_Proxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel)
    {
    }
    
    public SmartBELDEMEXService_Proxy(IMessage aMessage, IClientChannel aClientChannel, String aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName)
    {
    }
    
    public SmartBELDEMEXService_Proxy(IRemoteService aRemoteService) : base(aRemoteService)
    {
    }
    
    public SmartBELDEMEXService_Proxy(IRemoteService aRemoteService, String aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName)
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
