// Stand-in for the RemObjects SDK Binary type (written from its callers): a memory stream of raw bytes.
using System.IO;

namespace RemObjects.SDK.Types
{
    public class Binary : MemoryStream
    {
        public Binary(byte[] aBytes)
        {
            Write(aBytes, 0, aBytes.Length);
            Position = 0;
        }

        public void SaveToStream(Stream aStream)
        {
            WriteTo(aStream);
        }
    }
}
