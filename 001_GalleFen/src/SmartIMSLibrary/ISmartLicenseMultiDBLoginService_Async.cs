/*
 * Asynchronous form of the login service contract. GetConnectionString is offered as a Begin/End
 * pair, where End takes the IAsyncResult from Begin, and also as a method that returns a Task.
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
    public interface ISmartLicenseMultiDBLoginService_Async : IMultiDbLoginServiceV5_Async
    {
        IAsyncResult BeginGetConnectionString(string aConnectionName, AsyncCallback __Callback, Object __UserData);
        string EndGetConnectionString(System.IAsyncResult __AsyncResult);
        System.Threading.Tasks.Task<string> GetConnectionStringAsync(string aConnectionName);
    }
}
