// Stand-in for the RemObjects SDK proxy base (written from its callers): both member styles the generated proxies use.
using System;

namespace RemObjects.SDK
{
    public class Proxy
    {
        private readonly IMessage fMessage;
        private readonly IClientChannel fClientChannel;
        private readonly string fOverrideInterfaceName;

        public Proxy(IMessage aMessage, IClientChannel aClientChannel) : this(aMessage, aClientChannel, null)
        {
        }

        public Proxy(IMessage aMessage, IClientChannel aClientChannel, string aOverrideInterfaceName)
        {
            fMessage = aMessage;
            fClientChannel = aClientChannel;
            fOverrideInterfaceName = aOverrideInterfaceName;
        }

        public Proxy(IRemoteService aRemoteService) : this(aRemoteService.Message, aRemoteService.Channel, null)
        {
        }

        public Proxy(IRemoteService aRemoteService, string aOverrideInterfaceName) : this(aRemoteService.Message, aRemoteService.Channel, aOverrideInterfaceName)
        {
        }

        public Proxy(Uri aUri) : this(aUri.AbsoluteUri)
        {
        }

        public Proxy(string aUrl) : this(new BinMessage(), new IpHttpClientChannel { TargetUrl = aUrl }, null)
        {
        }

        /// <summary>The service name, given by the VB proxies.</summary>
        public virtual string InterfaceName { get { return null; } }

        /// <summary>The service name, given by the C# proxies.</summary>
        protected virtual string __GetInterfaceName() { return InterfaceName; }

        public string ActiveInterfaceName { get { return fOverrideInterfaceName ?? __GetInterfaceName(); } }
        protected string __GetActiveInterfaceName() { return ActiveInterfaceName; }

        public IClientChannel ClientChannel { get { return fClientChannel; } }
        protected IClientChannel __ClientChannel { get { return fClientChannel; } }

        protected IMessage __GetMessage() { return fMessage; }
        protected IMessage ___GetMessage() { return fMessage; }
        protected void ___ClearMessage(IMessage aMessage) { aMessage.Clear(); }
    }
}
