/*
 * Client-side asynchronous proxy for the login service. It inherits the MultiDbLoginServiceV5
 * calls and adds GetConnectionString as a Begin/End pair. Begin builds a request message naming
 * the SmartIMSLibrary library, the active interface and the method, writes the connection name,
 * and dispatches it on the client channel. End takes the reply message back out of the
 * IAsyncResult, reads the Result string and clears the message.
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
    public class SmartLicenseMultiDBLoginService_AsyncProxy : MultiDbLoginServiceV5_AsyncProxy, ISmartLicenseMultiDBLoginService_Async
    {
        public SmartLicenseMultiDBLoginService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel)
        {
        }

        public SmartLicenseMultiDBLoginService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel, String aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName)
        {
        }

        public SmartLicenseMultiDBLoginService_AsyncProxy(IRemoteService aRemoteService) : base(aRemoteService)
        {
        }

        public SmartLicenseMultiDBLoginService_AsyncProxy(IRemoteService aRemoteService, String aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName)
        {
        }

        #region Overriden Implementation

        /// <summary>
        /// Default interface name for requests; the constructors that take aOverrideInterfaceName
        /// hand a different name to the base class.
        /// </summary>
        protected override string __GetInterfaceName()
        {
            return "SmartLicenseMultiDBLoginService";
        }
        #endregion


        #region Async Support Methods
        public virtual IAsyncResult BeginGetConnectionString(string aConnectionName, AsyncCallback __Callback, Object __UserData)
        {
            IMessage __message = __GetMessage();
            __message.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetConnectionString");
            __message.WriteUtf8String("aConnectionName", aConnectionName);
            __message.FinalizeMessage();
            return __ClientChannel.AsyncDispatch(__message, __Callback, __UserData);
        }

        /// <summary>
        /// Throws InvalidCastException if given an IAsyncResult that is not an IClientAsyncResult,
        /// so pass it the one BeginGetConnectionString returned.
        /// </summary>
        public virtual string EndGetConnectionString(System.IAsyncResult __AsyncResult)
        {
            IMessage __message = ((IClientAsyncResult)__AsyncResult).Message;
            String __Result = __message.ReadAnsiString("Result");
            __message.Clear();
            return __Result;
        }

        #endregion
    }
}
