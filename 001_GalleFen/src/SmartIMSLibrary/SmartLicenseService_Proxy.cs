/*
 * Client side of the SmartLicenseService remote interface in the SmartIMSLibrary service library,
 * built on RemObjects SDK and Data Abstract. Every call follows one pattern. It takes the proxy's
 * message and initializes it as a request naming the library, the active interface and the method.
 * It then writes the arguments by name, finalizes the message, dispatches it on the client channel
 * and reads the result from that message. The message is cleared in a finally block, so it is
 * reset whether the call returns or throws.
 */
using System;
using RemObjects.SDK;
using RemObjects.SDK.Types;
using RemObjects.DataAbstract.Server;

namespace GalleFen.SmartIMSLibrary
{
  /// <summary>
  /// Synchronous client proxy for SmartLicenseService: each call writes its request the way
  /// SmartLicenseService_AsyncProxy does, waits for the reply and reads the result from the same message.
  /// </summary>
  public class SmartLicenseService_Proxy : DataAbstractService_Proxy, ISmartLicenseService
  {
    /// <summary>
    /// Each constructor only hands its arguments to DataAbstractService_Proxy; this class keeps no
    /// fields of its own.
    /// </summary>
    public SmartLicenseService_Proxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel)
    {
    }
    
    public SmartLicenseService_Proxy(IMessage aMessage, IClientChannel aClientChannel, String aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName)
    {
    }
    
    public SmartLicenseService_Proxy(IRemoteService aRemoteService) : base(aRemoteService)
    {
    }
    
    public SmartLicenseService_Proxy(IRemoteService aRemoteService, String aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName)
    {
    }
    
    /// <summary>
    /// Names the remote interface this proxy speaks for, as the server knows it.
    /// </summary>
    protected override string __GetInterfaceName()
    {
      return "SmartLicenseService";
    }

    /// <summary>
    /// Returns the server's reply as a RemObjects Binary stream; the proxy does not look inside it.
    /// </summary>
    public virtual Binary CustomSQLGetData(string aSQLText, bool aIncludeSchema, int aMaxRecords)
    {
      IMessage __message = __GetMessage();
      try
      {
        // The first argument of every request is the service library name, fixed to
        // SmartIMSLibrary, and the method name string has to match the server method exactly.
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CustomSQLGetData");
        // SQL text goes out as UTF-8, while the file names, file source and connection strings in
        // the compress calls below are written as Ansi strings.
        __message.WriteUtf8String("aSQLText", aSQLText);
        __message.WriteBoolean("aIncludeSchema", aIncludeSchema);
        __message.WriteInt32("aMaxRecords", aMaxRecords);
        // Once the message is finalized, no more arguments can be written to it.
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        // Binary is read through Read with a type argument, as complex types are; scalar results
        // below use the typed Read methods.
        return (Binary)__message.Read("Result", typeof(Binary));
      }
      finally
      {
        // This runs after the return value has already been read out. It also runs when Dispatch
        // throws, so the message is left ready for the next call.
        __message.Clear();
      }
    }

    public virtual Boolean CompressDataToFile(string aSQLText, string aFileName, string aConnectionString)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CompressDataToFile");
        __message.WriteUtf8String("aSQLText", aSQLText);
        __message.WriteAnsiString("aFileName", aFileName);
        __message.WriteAnsiString("aConnectionString", aConnectionString);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadBoolean("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// Takes the same arguments as CompressDataToFile plus aFileSource, written between the file
    /// name and the connection string.
    /// </summary>
    public virtual Boolean CompressDataToRecord(string aSQLText, string aFileName, string aFileSource, string aConnectionString)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CompressDataToRecord");
        __message.WriteUtf8String("aSQLText", aSQLText);
        __message.WriteAnsiString("aFileName", aFileName);
        __message.WriteAnsiString("aFileSource", aFileSource);
        __message.WriteAnsiString("aConnectionString", aConnectionString);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadBoolean("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// Returns the Int32 that the server sends back for the command; this proxy gives that number
    /// no meaning of its own.
    /// </summary>
    public virtual int CustomSQLExecuteCommand(string aSQLText)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CustomSQLExecuteCommand");
        __message.WriteUtf8String("aSQLText", aSQLText);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadInt32("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// Takes no arguments, so the request carries only the library, interface and method names, and
    /// the reply carries only the Int32 result.
    /// </summary>
    public virtual int CheckLicense()
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CheckLicense");
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadInt32("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    public virtual int CheckUserCount()
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CheckUserCount");
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadInt32("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// The expiry date is read straight from the reply as a DateTime, with no time-zone conversion
    /// done here.
    /// </summary>
    public virtual DateTime CheckLicenseExpiryDate()
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "CheckLicenseExpiryDate");
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadDateTime("Result");
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// The file list comes back as an array of TFileInfo, read with a type argument like the Binary
    /// results.
    /// </summary>
    public virtual TFileInfo[] GetFileList()
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetFileList");
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return (TFileInfo[])__message.Read("Result", typeof(TFileInfo[]));
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// No paging is done here: each part is a separate round trip, and PartNo and PartSize are
    /// passed to the server unchanged.
    /// </summary>
    public virtual Binary DownloadFilePart(string FileName, int PartNo, int PartSize)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "DownloadFilePart");
        __message.WriteAnsiString("FileName", FileName);
        __message.WriteInt32("PartNo", PartNo);
        __message.WriteInt32("PartSize", PartSize);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return (Binary)__message.Read("Result", typeof(Binary));
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// Fetches the whole file in one reply, unlike DownloadFilePart, which fetches one part per
    /// call.
    /// </summary>
    public virtual Binary DownloadFile(string FileName)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "DownloadFile");
        __message.WriteAnsiString("FileName", FileName);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return (Binary)__message.Read("Result", typeof(Binary));
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// No result is read, but the call still dispatches and waits for the reply, so an error raised
    /// by the server shows up here as an exception.
    /// </summary>
    public virtual void RemoveFile(string FileName)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "RemoveFile");
        __message.WriteAnsiString("FileName", FileName);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
      }
      finally
      {
        __message.Clear();
      }
    }

    /// <summary>
    /// The version text is read as a wide (UTF-16) string.
    /// </summary>
    public virtual String GetSystemVersion()
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetSystemVersion");
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        return __message.ReadWideString("Result");
      }
      finally
      {
        __message.Clear();
      }
    }
    /// <summary>FileNameToDownload comes back in the reply; it is not sent.</summary>
    public virtual Boolean LicenseFileEncrypt(String SerialKey, ref String FileNameToDownload)
    {
      IMessage __message = __GetMessage();
      try
      {
        __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "LicenseFileEncrypt");
        __message.WriteWideString("SerialKey", SerialKey);
        __message.FinalizeMessage();
        __ClientChannel.Dispatch(__message);
        // Result is read before FileNameToDownload. The out value then overwrites whatever the
        // caller passed in the ref argument, even when Result is false.
        Boolean __Result = __message.ReadBoolean("Result");
        FileNameToDownload = __message.ReadWideString("FileNameToDownload");
        return __Result;
      }
      finally
      {
        __message.Clear();
      }
    }
  }
}
