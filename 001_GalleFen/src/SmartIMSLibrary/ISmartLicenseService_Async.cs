/*
 * Asynchronous counterpart of ISmartLicenseService. Each operation has a Begin method that takes
 * the call's inputs plus an AsyncCallback and a user-state object and returns an IAsyncResult. It
 * also has an End method that takes that IAsyncResult and yields the reply, so End must be given
 * the result of the matching Begin. Most operations are additionally declared as methods returning
 * a Task, which take only the call's inputs. The Begin/End pair mirrors the synchronous contract's
 * parameters and return types one for one.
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
  public interface ISmartLicenseService_Async : IDataAbstractService_Async
  {
    IAsyncResult BeginCustomSQLGetData(string aSQLText, Boolean aIncludeSchema, int aMaxRecords, AsyncCallback __Callback, Object __UserData);
    RemObjects.SDK.Types.Binary EndCustomSQLGetData(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCompressDataToFile(string aSQLText, String aFileName, String aConnectionString, AsyncCallback __Callback, Object __UserData);
    bool EndCompressDataToFile(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCompressDataToRecord(string aSQLText, String aFileName, String aFileSource, String aConnectionString, AsyncCallback __Callback, Object __UserData);
    bool EndCompressDataToRecord(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCustomSQLExecuteCommand(string aSQLText, AsyncCallback __Callback, Object __UserData);
    int EndCustomSQLExecuteCommand(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCheckLicense(AsyncCallback __Callback, Object __UserData);
    int EndCheckLicense(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCheckUserCount(AsyncCallback __Callback, Object __UserData);
    int EndCheckUserCount(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginCheckLicenseExpiryDate(AsyncCallback __Callback, Object __UserData);
    DateTime EndCheckLicenseExpiryDate(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginGetFileList(AsyncCallback __Callback, Object __UserData);
    TFileInfo[] EndGetFileList(System.IAsyncResult __AsyncResult);
    
    /// <summary>
    /// DownloadFilePart takes a part number and part size alongside the file name, while
    /// DownloadFile takes only the name; both replies are Binary.
    /// </summary>
    IAsyncResult BeginDownloadFilePart(string FileName, int PartNo, int PartSize, AsyncCallback __Callback, Object __UserData);
    RemObjects.SDK.Types.Binary EndDownloadFilePart(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginDownloadFile(string FileName, AsyncCallback __Callback, Object __UserData);
    RemObjects.SDK.Types.Binary EndDownloadFile(System.IAsyncResult __AsyncResult);
    
    IAsyncResult BeginRemoveFile(string FileName, AsyncCallback __Callback, Object __UserData);
    /// <summary>
    /// EndRemoveFile has no reply value; in the proxy it only clears the call's message, but
    /// callers still pass it the IAsyncResult from BeginRemoveFile.
    /// </summary>
    void EndRemoveFile(System.IAsyncResult __AsyncResult);

    IAsyncResult BeginGetSystemVersion(AsyncCallback __Callback, Object __UserData);
    string EndGetSystemVersion(System.IAsyncResult __AsyncResult);

    /// <summary>
    /// The synchronous ref parameter is split across the pair: SerialKey is sent by Begin, and
    /// FileNameToDownload is filled in by End, because the returned name exists only once the reply
    /// has arrived.
    /// </summary>
    IAsyncResult BeginLicenseFileEncrypt(String SerialKey, AsyncCallback __Callback, Object __UserData);
    bool EndLicenseFileEncrypt(System.IAsyncResult __AsyncResult, ref string FileNameToDownload);

    System.Threading.Tasks.Task<Binary> CustomSQLGetDataAsync(string aSQLText, bool aIncludeSchema, int aMaxRecords);
    System.Threading.Tasks.Task<bool> CompressDataToFileAsync(string aSQLText, string aFileName, string aConnectionString);
    System.Threading.Tasks.Task<bool> CompressDataToRecordAsync(string aSQLText, string aFileName, string aFileSource, string aConnectionString);
    System.Threading.Tasks.Task<int> CustomSQLExecuteCommandAsync(string aSQLText);
    System.Threading.Tasks.Task<int> CheckLicenseAsync();
    System.Threading.Tasks.Task<int> CheckUserCountAsync();
    System.Threading.Tasks.Task<DateTime> CheckLicenseExpiryDateAsync();
    System.Threading.Tasks.Task<TFileInfo[]> GetFileListAsync();
    System.Threading.Tasks.Task<Binary> DownloadFilePartAsync(string FileName, int PartNo, int PartSize);
    System.Threading.Tasks.Task<Binary> DownloadFileAsync(string FileName);
    System.Threading.Tasks.Task RemoveFileAsync(string FileName);
    System.Threading.Tasks.Task<string> GetSystemVersionAsync();
  }
}
