using System.Runtime.CompilerServices;
using RemObjects.SDK;
using RemObjects.SDK.Types;
using Microsoft.VisualBasic;
using RemObjects.DataAbstract;
using RemObjects.DataAbstract.Server;

namespace GalleFen.SmartIMSLibrary
{
  /// <summary>One entry of GetFileList's reply; no caller reads its fields.</summary>
  public class TFileInfo
  {
  }
}
