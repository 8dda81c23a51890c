/*
 * Tests the client side of the SmartIMSLibrary remoting. A fake channel records the request that
 * the generated proxy builds and answers it with a hand-made reply, so the proxy's writing of
 * arguments and reading of results can be checked without a server. A second test shows that the
 * socket wrapper lets a channel error through to the caller.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using GalleFen.SmartIMSLibrary;
using RemObjects.SDK;
using Xunit;

namespace GalleFen.Tests
{
    public class ProxyTests
    {
        /// <summary>Keeps the request and answers LicenseFileEncrypt as a server would.</summary>
        private class ReplyChannel : IClientChannel
        {
            public readonly BinMessage Request = new BinMessage();
            public string RequestText;

            public void Dispatch(IMessage aMessage)
            {
                // The request is serialised once and kept as UTF-8 text for a substring check. It
                // is then rewound and parsed into Request so the test can read its fields.
                var sent = new MemoryStream();
                aMessage.WriteToStream(sent);
                RequestText = Encoding.UTF8.GetString(sent.ToArray());
                sent.Position = 0;
                Request.ReadFromStream(sent);

                var reply = new BinMessage();
                reply.InitializeRequestMessage(this, "SmartIMSLibrary", "SmartBELDEMEXService", "LicenseFileEncrypt");
                reply.WriteBoolean("Result", true);
                reply.WriteWideString("FileNameToDownload", "SK-1_lic.encrypt");
                reply.FinalizeMessage();
                var back = new MemoryStream();
                reply.WriteToStream(back);
                back.Position = 0;
                // Replaces the contents of the proxy's own message with the reply, which is where
                // the proxy reads Result and the ref FileNameToDownload from.
                aMessage.ReadFromStream(back);
            }

            public IClientAsyncResult AsyncDispatch(IMessage aMessage, AsyncCallback aCallback, object aUserData)
            {
                // Only the synchronous path is used by these tests.
                throw new NotSupportedException();
            }
        }

        [Fact]
        public void LicenceProxy_SendsTheKeyAndReadsTheFileName()
        {
            var channel = new ReplyChannel();
            ISmartBELDEMEXService service = CoSmartBELDEMEXService.Create(new BinMessage(), channel);
            string file = "";

            Assert.True(service.LicenseFileEncrypt("SK-1", ref file));
            Assert.Equal("SK-1_lic.encrypt", file);
            Assert.Equal("SK-1", channel.Request.ReadWideString("SerialKey"));
            Assert.Contains("SmartBELDEMEXService", channel.RequestText);
        }

        [Fact]
        public void Login_PassesTheChannelErrorOn()
        {
            SmartIMSSocket.Instance().InitSocketInstance("http://activation.example:8000/bin");
            // The host is in the reserved example domain, so the HTTP request fails and the
            // WebException must reach the caller.
            Assert.Throws<WebException>(() => SmartIMSSocket.Instance().LoginWithEncryptPassword("LICENSE", "ENC", "SmartLicense"));
        }
    }
}
