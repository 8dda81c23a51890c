/*
 * Contract of the license service, extending IDataAbstractService with calls that take SQL text
 * and return data or a count, write query results to a file or record, return license values and a
 * user count, list, download and remove files, and return a system version string.
 * LicenseFileEncrypt returns a success flag and passes a file name back through its ref parameter.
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
  public interface ISmartLicenseService : IDataAbstractService
  {
    Binary CustomSQLGetData(string aSQLText, bool aIncludeSchema, int aMaxRecords);
    
    Boolean CompressDataToFile( string aSQLText, string aFileName, string aConnectionString);
    
    Boolean CompressDataToRecord( string aSQLText, string aFileName, string aFileSource, string aConnectionString);
    
    int CustomSQLExecuteCommand(string aSQLText);
    
    int CheckLicense();
    
    int CheckUserCount();
    
    DateTime CheckLicenseExpiryDate();
    
    TFileInfo[] GetFileList();
    
    Binary DownloadFilePart(string FileName, int PartNo, int PartSize);
    
    Binary DownloadFile(string FileName);
    
    void RemoveFile(string FileName);
    
    string GetSystemVersion();
    
    Boolean LicenseFileEncrypt(string SerialKey, ref string FileNameToDownload);
  }
}
