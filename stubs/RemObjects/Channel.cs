// Stand-in for the RemObjects SDK HTTP client channel (written from its callers): posts the message to TargetUrl.
using System;
using System.Net;
using System.Threading;
using System.Threading.Tasks;

namespace RemObjects.SDK
{
    public interface IClientChannel
    {
        void Dispatch(IMessage aMessage);
        IClientAsyncResult AsyncDispatch(IMessage aMessage, AsyncCallback aCallback, object aUserData);
    }

    public interface IClientAsyncResult : IAsyncResult
    {
        IMessage Message { get; }
    }

    public interface IRemoteService
    {
        IMessage Message { get; }
        IClientChannel Channel { get; }
    }

    public class RemoteService : IRemoteService
    {
        public string ServiceName { get; set; }
        public IMessage Message { get; set; }
        public IClientChannel Channel { get; set; }
    }

    public class IpHttpClientChannel : IClientChannel
    {
        public string TargetUrl { get; set; }
        public bool UseConnectionPooling { get; set; }
        /// <summary>Seconds; 0 keeps the HTTP default.</summary>
        public int Timeout { get; set; }

        /// <summary>Posts the request and loads the reply into the same message; any failure is thrown.</summary>
        public void Dispatch(IMessage aMessage)
        {
            var request = (HttpWebRequest)WebRequest.Create(TargetUrl);
            request.Method = "POST";
            request.ContentType = "application/octet-stream";
            request.KeepAlive = UseConnectionPooling;
            if (Timeout > 0) request.Timeout = Timeout * 1000;
            using (var body = request.GetRequestStream())
                aMessage.WriteToStream(body);
            using (var response = request.GetResponse())
            using (var reply = response.GetResponseStream())
                aMessage.ReadFromStream(reply);
        }

        public IClientAsyncResult AsyncDispatch(IMessage aMessage, AsyncCallback aCallback, object aUserData)
        {
            return new ClientAsyncResult(aMessage, Task.Run(() => Dispatch(aMessage)), aCallback, aUserData);
        }

        private sealed class ClientAsyncResult : IClientAsyncResult
        {
            private readonly IMessage fMessage;
            private readonly Task fTask;
            private readonly object fUserData;

            public ClientAsyncResult(IMessage aMessage, Task aTask, AsyncCallback aCallback, object aUserData)
            {
                fMessage = aMessage;
                fTask = aTask;
                fUserData = aUserData;
                if (aCallback != null) fTask.ContinueWith(t => aCallback(this));
            }

            /// <summary>Waits for the reply; a failed dispatch is thrown here.</summary>
            public IMessage Message
            {
                get
                {
                    fTask.GetAwaiter().GetResult();
                    return fMessage;
                }
            }

            public object AsyncState { get { return fUserData; } }
            public WaitHandle AsyncWaitHandle { get { return ((IAsyncResult)fTask).AsyncWaitHandle; } }
            public bool CompletedSynchronously { get { return false; } }
            public bool IsCompleted { get { return fTask.IsCompleted; } }
        }
    }
}
