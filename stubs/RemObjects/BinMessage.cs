// Stand-in for the RemObjects SDK message (written from its callers): its own small self-describing binary format.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Text;
using RemObjects.SDK.Types;

namespace RemObjects.SDK
{
    public enum StreamingFormat { Default }

    public interface IMessage
    {
        void InitializeRequestMessage(IClientChannel aChannel, string aLibraryName, string aInterfaceName, string aMessageName);
        void WriteUtf8String(string aName, string aValue);
        void WriteAnsiString(string aName, string aValue);
        void WriteWideString(string aName, string aValue);
        void WriteBoolean(string aName, bool aValue);
        void WriteInt32(string aName, int aValue);
        void FinalizeMessage();
        string ReadAnsiString(string aName);
        string ReadWideString(string aName);
        bool ReadBoolean(string aName);
        int ReadInt32(string aName);
        DateTime ReadDateTime(string aName);
        object Read(string aName, Type aType);
        object Read(string aName, Type aType, StreamingFormat aFormat);
        void Clear();
        void WriteToStream(Stream aStream);
        void ReadFromStream(Stream aStream);
    }

    /// <summary>
    /// Layout: "ROB1", a flags byte (1 = the rest is deflated), then the kind (1 request, 2 reply, 3 exception),
    /// the client id, library, interface and method names, then named tagged values up to the end
    /// (an exception carries its class name and text instead).
    /// </summary>
    public class BinMessage : IMessage
    {
        private enum Tag : byte { Null, Utf8, Ansi, Wide, Boolean, Int32, DateTime, Binary, Array, Struct }

        private static readonly byte[] Magic = Encoding.ASCII.GetBytes("ROB1");
        private static readonly Encoding Ansi = Encoding.GetEncoding(28591);
        private Guid fClientID = Guid.NewGuid();
        private MemoryStream fBody = new MemoryStream();
        private BinaryWriter fWriter;
        private readonly Dictionary<string, object> fReply = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public BinMessage()
        {
            Clear();
        }

        public bool UseCompression { get; set; }
        /// <summary>
        /// Stored but never read in this stub, so no message is refused for its size; in the SDK,
        /// setting it makes the message enforce its MaxMessageSize limit.
        /// </summary>
        public bool EnforceMaxMessageSize { get; set; }

        public void InitializeRequestMessage(IClientChannel aChannel, string aLibraryName, string aInterfaceName, string aMessageName)
        {
            Clear();
            fWriter.Write((byte)1);
            fWriter.Write(fClientID.ToByteArray());
            fWriter.Write(aLibraryName);
            fWriter.Write(aInterfaceName);
            fWriter.Write(aMessageName);
        }

        private void WriteString(string aName, Tag aTag, Encoding aEncoding, string aValue)
        {
            fWriter.Write(aName);
            if (aValue == null) { fWriter.Write((byte)Tag.Null); return; }
            byte[] bytes = aEncoding.GetBytes(aValue);
            fWriter.Write((byte)aTag);
            fWriter.Write(bytes.Length);
            fWriter.Write(bytes);
        }

        public void WriteUtf8String(string aName, string aValue) { WriteString(aName, Tag.Utf8, Encoding.UTF8, aValue); }
        public void WriteAnsiString(string aName, string aValue) { WriteString(aName, Tag.Ansi, Ansi, aValue); }
        public void WriteWideString(string aName, string aValue) { WriteString(aName, Tag.Wide, Encoding.Unicode, aValue); }

        public void WriteBoolean(string aName, bool aValue)
        {
            fWriter.Write(aName);
            fWriter.Write((byte)Tag.Boolean);
            fWriter.Write(aValue);
        }

        public void WriteInt32(string aName, int aValue)
        {
            fWriter.Write(aName);
            fWriter.Write((byte)Tag.Int32);
            fWriter.Write(aValue);
        }

        public void FinalizeMessage()
        {
            fWriter.Flush();
        }

        public void WriteToStream(Stream aStream)
        {
            aStream.Write(Magic, 0, Magic.Length);
            aStream.WriteByte((byte)(UseCompression ? 1 : 0));
            if (!UseCompression) { fBody.WriteTo(aStream); return; }
            using (var deflate = new DeflateStream(aStream, CompressionMode.Compress, true))
                fBody.WriteTo(deflate);
        }

        public void ReadFromStream(Stream aStream)
        {
            var raw = new MemoryStream();
            aStream.CopyTo(raw);
            byte[] data = raw.ToArray();
            if (data.Length < 5 || Encoding.ASCII.GetString(data, 0, 4) != "ROB1")
                throw new InvalidDataException("The reply is not a binary message.");
            Stream body = new MemoryStream(data, 5, data.Length - 5);
            if (data[4] == 1) body = new DeflateStream(body, CompressionMode.Decompress);
            var content = new MemoryStream();
            body.CopyTo(content);
            content.Position = 0;

            var reader = new BinaryReader(content, Encoding.UTF8);
            byte kind = reader.ReadByte();
            fClientID = new Guid(reader.ReadBytes(16));
            reader.ReadString(); reader.ReadString(); reader.ReadString();
            if (kind == 3)
                throw new Exception(string.Format("{0}: {1}", reader.ReadString(), reader.ReadString()));
            fReply.Clear();
            while (content.Position < content.Length)
            {
                string name = reader.ReadString();
                fReply[name] = ReadValue(reader);
            }
        }

        private static object ReadValue(BinaryReader aReader)
        {
            Tag tag = (Tag)aReader.ReadByte();
            switch (tag)
            {
                case Tag.Null: return null;
                case Tag.Utf8: return Encoding.UTF8.GetString(aReader.ReadBytes(aReader.ReadInt32()));
                case Tag.Ansi: return Ansi.GetString(aReader.ReadBytes(aReader.ReadInt32()));
                case Tag.Wide: return Encoding.Unicode.GetString(aReader.ReadBytes(aReader.ReadInt32()));
                case Tag.Boolean: return aReader.ReadBoolean();
                case Tag.Int32: return aReader.ReadInt32();
                case Tag.DateTime: return DateTime.FromBinary(aReader.ReadInt64());
                case Tag.Binary: return aReader.ReadBytes(aReader.ReadInt32());
                case Tag.Array:
                    var items = new object[aReader.ReadInt32()];
                    for (int i = 0; i < items.Length; i++) items[i] = ReadValue(aReader);
                    return items;
                case Tag.Struct:
                    var fields = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                    for (int i = aReader.ReadInt32(); i > 0; i--) fields[aReader.ReadString()] = ReadValue(aReader);
                    return fields;
                default: throw new InvalidDataException("Unknown value tag " + tag + " in the reply.");
            }
        }

        private object Get(string aName)
        {
            object value;
            if (!fReply.TryGetValue(aName, out value))
                throw new InvalidDataException("The reply holds no value named " + aName + ".");
            return value;
        }

        private static object ConvertTo(object aValue, Type aType)
        {
            if (aValue == null) return null;
            if (aType == typeof(Binary)) return new Binary((byte[])aValue);
            if (aType.IsArray)
            {
                var items = (object[])aValue;
                Array result = Array.CreateInstance(aType.GetElementType(), items.Length);
                for (int i = 0; i < items.Length; i++) result.SetValue(ConvertTo(items[i], aType.GetElementType()), i);
                return result;
            }
            var fields = aValue as Dictionary<string, object>;
            if (fields == null) return aValue;
            object target = Activator.CreateInstance(aType);
            foreach (PropertyInfo p in aType.GetProperties())
                if (p.CanWrite && fields.ContainsKey(p.Name)) p.SetValue(target, ConvertTo(fields[p.Name], p.PropertyType), null);
            return target;
        }

        public string ReadAnsiString(string aName) { return (string)Get(aName); }
        public string ReadWideString(string aName) { return (string)Get(aName); }
        public bool ReadBoolean(string aName) { return (bool)Get(aName); }
        public int ReadInt32(string aName) { return (int)Get(aName); }
        public DateTime ReadDateTime(string aName) { return (DateTime)Get(aName); }
        public object Read(string aName, Type aType) { return ConvertTo(Get(aName), aType); }
        public object Read(string aName, Type aType, StreamingFormat aFormat) { return Read(aName, aType); }

        public void Clear()
        {
            fBody = new MemoryStream();
            fWriter = new BinaryWriter(fBody, Encoding.UTF8);
            fReply.Clear();
        }
    }
}
