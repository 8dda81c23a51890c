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
  public interface ISmartBELDEMEXService_Async : ISmartLicenseService_Async
  {}
}
