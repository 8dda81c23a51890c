/*
 * Client-side asynchronous proxy for the license service, adding its thirteen operations to those
 * inherited from DataAbstractService_AsyncProxy. Every Begin method follows one sequence: it takes
 * a message from __GetMessage and initializes it as a request to library SmartIMSLibrary under the
 * active interface name and the method name. It then writes each argument under its parameter
 * name, finalizes the message, and hands it to the client channel's AsyncDispatch with the
 * caller's callback and state. An End method pulls the reply message out of the IAsyncResult,
 * reads any named reply values, clears the message and returns what it read.
 */
using System;
using System.Runtime.CompilerServices;
using RemObjects.SDK;
using RemObjects.SDK.Types;
using Microsoft.VisualBasic;
using RemObjects.DataAbstract;
using RemObjects.DataAbstract.Server;



namespace GalleFen.SmartIMSLibrary
{
  public class SmartLicenseService_AsyncProxy : DataAbstractService_AsyncProxy, ISmartLicenseService_Async
  {
    public SmartLicenseService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel)
    {
    }
    
    public SmartLicenseService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel, String aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName)
    {
    }
    
    public SmartLicenseService_AsyncProxy(IRemoteService aRemoteService) : base(aRemoteService)
    {
    }
    
    public SmartLicenseService_AsyncProxy(IRemoteService aRemoteService, String aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName)
    {
    }
    
    #region Overriden Implementation
    
    /// <summary>
    /// Default interface name used when no override is given; SmartBELDEMEXService_AsyncProxy
    /// derives from this class and replaces it with its own name.
    /// </summary>
    protected override string __GetInterfaceName()
    {
      return "SmartLicenseService";
    }
    #endregion
    
    
    #region Async Support Methods
    /// <summary>
    /// Sends the SQL text as UTF-8 together with the schema flag and the record cap; the three
    /// Write calls fix the names and types of the request's fields.
    /// </summary>
    public virtual IAsyncResult BeginCustomSQLGetData(string aSQLText, bool aIncludeSchema, int aMaxRecords, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CustomSQLGetData");
				__message.WriteUtf8String("aSQLText", aSQLText);
				__message.WriteBoolean("aIncludeSchema", aIncludeSchema);
				__message.WriteInt32("aMaxRecords", aMaxRecords);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Read returns object, so Result is requested by type and then cast to Binary; the value
		/// is taken out before the message is cleared.
		/// </summary>
		public virtual Binary EndCustomSQLGetData(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Binary __Result = (Binary)__message.Read("Result" , typeof(Binary));
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// The SQL text is written with WriteUtf8String, while the file name and the connection
		/// string use WriteAnsiString, so each field keeps its own string type on the request.
		/// </summary>
		public virtual IAsyncResult BeginCompressDataToFile(string aSQLText, string aFileName, string aConnectionString, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CompressDataToFile");
				__message.WriteUtf8String("aSQLText", aSQLText);
				__message.WriteAnsiString("aFileName", aFileName);
				__message.WriteAnsiString("aConnectionString", aConnectionString);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Returns the Boolean carried under Result; the cast on the first line throws
		/// InvalidCastException for an IAsyncResult that is not an IClientAsyncResult.
		/// </summary>
		public virtual Boolean EndCompressDataToFile(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Boolean __Result = __message.ReadBoolean("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// Like BeginCompressDataToFile with one more ANSI field, aFileSource, written between the
		/// file name and the connection string.
		/// </summary>
		public virtual IAsyncResult BeginCompressDataToRecord(string aSQLText, string aFileName, string aFileSource, string aConnectionString, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CompressDataToRecord");
				__message.WriteUtf8String("aSQLText", aSQLText);
				__message.WriteAnsiString("aFileName", aFileName);
				__message.WriteAnsiString("aFileSource", aFileSource);
				__message.WriteAnsiString("aConnectionString", aConnectionString);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Same reply shape as EndCompressDataToFile: one Boolean named Result.
		/// </summary>
		public virtual Boolean EndCompressDataToRecord(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Boolean __Result = __message.ReadBoolean("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// Only the SQL text is sent; the reply, read by EndCustomSQLExecuteCommand, is an Int32.
		/// </summary>
		public virtual IAsyncResult BeginCustomSQLExecuteCommand(string aSQLText, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CustomSQLExecuteCommand");
				__message.WriteUtf8String("aSQLText", aSQLText);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		public virtual int EndCustomSQLExecuteCommand(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				int __Result = __message.ReadInt32("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// CheckLicense, CheckUserCount, CheckLicenseExpiryDate, GetFileList and GetSystemVersion
		/// send no arguments, so their requests are initialized and finalized with nothing written
		/// in between.
		/// </summary>
		public virtual IAsyncResult BeginCheckLicense(AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CheckLicense");
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// The Int32 under Result is passed on unchanged; this proxy gives the number no meaning of
		/// its own.
		/// </summary>
		public virtual int EndCheckLicense(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				int __Result = __message.ReadInt32("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		public virtual IAsyncResult BeginCheckUserCount(AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CheckUserCount");
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		public virtual int EndCheckUserCount(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				int __Result = __message.ReadInt32("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		public virtual IAsyncResult BeginCheckLicenseExpiryDate(AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "CheckLicenseExpiryDate");
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Reads Result with ReadDateTime, so this reply carries a date-time rather than a number.
		/// </summary>
		public virtual DateTime EndCheckLicenseExpiryDate(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				DateTime __Result = __message.ReadDateTime("Result");
				__message.Clear();                  	
				return __Result;
		}
			
		public virtual IAsyncResult BeginGetFileList(AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "GetFileList");
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Result is read as a TFileInfo[] by type and cast back; the element count and contents
		/// come entirely from the reply.
		/// </summary>
		public virtual TFileInfo[] EndGetFileList(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				TFileInfo[] __Result = (TFileInfo[])__message.Read("Result" , typeof(TFileInfo[]));
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// FileName goes as an ANSI string, then PartNo and PartSize as Int32 values, in that
		/// order.
		/// </summary>
		public virtual IAsyncResult BeginDownloadFilePart(string FileName, int PartNo, int PartSize, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "DownloadFilePart");
				__message.WriteAnsiString("FileName", FileName);
				__message.WriteInt32("PartNo", PartNo);
				__message.WriteInt32("PartSize", PartSize);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		public virtual Binary EndDownloadFilePart(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Binary __Result = (Binary)__message.Read("Result" , typeof(Binary));
				__message.Clear();                  	
				return __Result;
		}
			
		/// <summary>
		/// Same as BeginDownloadFilePart without the part fields: only the ANSI file name is sent,
		/// and the whole reply is one Binary.
		/// </summary>
		public virtual IAsyncResult BeginDownloadFile(string FileName, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "DownloadFile");
				__message.WriteAnsiString("FileName", FileName);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		public virtual Binary EndDownloadFile(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Binary __Result = (Binary)__message.Read("Result" , typeof(Binary));
				__message.Clear();                  	
				return __Result;
		}
			
		public virtual IAsyncResult BeginRemoveFile(string FileName, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "RemoveFile");
				__message.WriteAnsiString("FileName", FileName);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// No reply value is read for RemoveFile; the method only clears its message, yet callers
		/// still pass the IAsyncResult here to end the operation.
		/// </summary>
		public virtual void EndRemoveFile(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				__message.Clear();                  	
		}
			
		
		public virtual IAsyncResult BeginGetSystemVersion(AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "GetSystemVersion");
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// The version comes back as a wide string named Result.
		/// </summary>
		public virtual String EndGetSystemVersion(System.IAsyncResult __AsyncResult) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				String __Result = __message.ReadWideString("Result");
				__message.Clear();                  	
				return __Result;
		}
		
		/// <summary>
		/// SerialKey is the only argument and is written as a wide string; the file name to
		/// download is not sent but comes back in the reply.
		/// </summary>
		public virtual IAsyncResult BeginLicenseFileEncrypt(String SerialKey, AsyncCallback __Callback, Object __UserData) 
		{
				IMessage __message = __GetMessage();
				__message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(),  "LicenseFileEncrypt");
				__message.WriteWideString("SerialKey", SerialKey);
				__message.FinalizeMessage();
				return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
		}
			
		/// <summary>
		/// Reads two values from the reply, Result and FileNameToDownload, both before Clear.
		/// Because the file name is assigned through ref, whatever the caller's variable held
		/// before is replaced by the reply's value.
		/// </summary>
		public virtual Boolean EndLicenseFileEncrypt(System.IAsyncResult __AsyncResult, ref String FileNameToDownload) 
		{
				IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
				Boolean __Result = __message.ReadBoolean("Result");
				FileNameToDownload = __message.ReadWideString("FileNameToDownload");
				__message.Clear();                  	
				return __Result;
		}
    
    #endregion
  }
}
