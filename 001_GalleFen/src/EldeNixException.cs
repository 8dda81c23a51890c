/*
 * A serializable exception type with the usual constructors, plus a factory that builds its
 * message from a composite format string.
 */
using System;
using Microsoft.VisualBasic;

namespace GalleFen
{
[Serializable()]
public class EldeNixException : Exception
{
    public EldeNixException(string sMessage) : base(sMessage)
    {
    }

    public EldeNixException() : base()
    {
    }

    public EldeNixException(string sMessage, Exception e) : base(sMessage, e)
    {
    }

    /// <summary>
    /// Rebuilds the exception from serialized data during deserialization.
    /// </summary>
    protected EldeNixException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context)
    {
    }

    public static EldeNixException CreateFmt(string sFmt, params object[] args)
    {
        // A placeholder index beyond args makes string.Format throw FormatException instead.
        return new EldeNixException(string.Format(sFmt, args));
    }
}
}
