// Stand-in for the Data Abstract service interfaces and proxies (written from their callers).
using System;
using RemObjects.SDK;

namespace RemObjects.DataAbstract.Server
{
    /// <summary>The session the login service hands back; no caller reads its fields.</summary>
    public class UserInfo
    {
    }

    /// <summary>
    /// Declares no members in this stub, while the Data Abstract service interface carries the data
    /// calls such as GetData and UpdateData.
    /// </summary>
    public interface IDataAbstractService
    {
    }

    public interface IDataAbstractService_Async
    {
    }

    public interface IMultiDbLoginServiceV5
    {
        bool Login(string aUserID, string aPassword, string aConnectionName, out UserInfo aUserInfo);
    }

    public interface IMultiDbLoginServiceV5_Async
    {
    }

    public class DataAbstractService_Proxy : Proxy, IDataAbstractService
    {
        public DataAbstractService_Proxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel) { }
        public DataAbstractService_Proxy(IMessage aMessage, IClientChannel aClientChannel, string aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName) { }
        public DataAbstractService_Proxy(IRemoteService aRemoteService) : base(aRemoteService) { }
        public DataAbstractService_Proxy(IRemoteService aRemoteService, string aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName) { }
        public DataAbstractService_Proxy(Uri aUri) : base(aUri) { }
        public DataAbstractService_Proxy(string aUrl) : base(aUrl) { }
    }

    public class DataAbstractService_AsyncProxy : Proxy, IDataAbstractService_Async
    {
        public DataAbstractService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel) { }
        public DataAbstractService_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel, string aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName) { }
        public DataAbstractService_AsyncProxy(IRemoteService aRemoteService) : base(aRemoteService) { }
        public DataAbstractService_AsyncProxy(IRemoteService aRemoteService, string aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName) { }
        public DataAbstractService_AsyncProxy(Uri aUri) : base(aUri) { }
        public DataAbstractService_AsyncProxy(string aUrl) : base(aUrl) { }
    }

    /// <summary>
    /// No proxy here overrides InterfaceName or __GetInterfaceName, so ActiveInterfaceName is null
    /// unless an override name is given, where generated SDK proxies return their service name.
    /// </summary>
    public class MultiDbLoginServiceV5_Proxy : Proxy, IMultiDbLoginServiceV5
    {
        public MultiDbLoginServiceV5_Proxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel) { }
        public MultiDbLoginServiceV5_Proxy(IMessage aMessage, IClientChannel aClientChannel, string aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName) { }
        public MultiDbLoginServiceV5_Proxy(IRemoteService aRemoteService) : base(aRemoteService) { }
        public MultiDbLoginServiceV5_Proxy(IRemoteService aRemoteService, string aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName) { }
        public MultiDbLoginServiceV5_Proxy(Uri aUri) : base(aUri) { }
        public MultiDbLoginServiceV5_Proxy(string aUrl) : base(aUrl) { }

        public virtual bool Login(string aUserID, string aPassword, string aConnectionName, out UserInfo aUserInfo)
        {
            IMessage message = ___GetMessage();
            try
            {
                message.InitializeRequestMessage(ClientChannel, "DataAbstract", ActiveInterfaceName, "Login");
                message.WriteUtf8String("aUserID", aUserID);
                message.WriteUtf8String("aPassword", aPassword);
                message.WriteUtf8String("aConnectionName", aConnectionName);
                message.FinalizeMessage();
                ClientChannel.Dispatch(message);
                bool result = message.ReadBoolean("Result");
                // UserInfo has no properties in this stub, so a struct reply yields an empty
                // UserInfo whatever its fields, while Data Abstract's UserInfo carries the session
                // and user details.
                aUserInfo = (UserInfo)message.Read("aUserInfo", typeof(UserInfo));
                return result;
            }
            finally
            {
                ___ClearMessage(message);
            }
        }
    }

    public class MultiDbLoginServiceV5_AsyncProxy : Proxy, IMultiDbLoginServiceV5_Async
    {
        public MultiDbLoginServiceV5_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel) : base(aMessage, aClientChannel) { }
        public MultiDbLoginServiceV5_AsyncProxy(IMessage aMessage, IClientChannel aClientChannel, string aOverrideInterfaceName) : base(aMessage, aClientChannel, aOverrideInterfaceName) { }
        public MultiDbLoginServiceV5_AsyncProxy(IRemoteService aRemoteService) : base(aRemoteService) { }
        public MultiDbLoginServiceV5_AsyncProxy(IRemoteService aRemoteService, string aOverrideInterfaceName) : base(aRemoteService, aOverrideInterfaceName) { }
        public MultiDbLoginServiceV5_AsyncProxy(Uri aUri) : base(aUri) { }
        public MultiDbLoginServiceV5_AsyncProxy(string aUrl) : base(aUrl) { }
    }
}
