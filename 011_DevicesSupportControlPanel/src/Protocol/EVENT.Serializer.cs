using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class EVENT
  {
    /// <summary>
    /// Returns the event as XML, with the declaration, ready to be sent as one document.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            EVENT.Serializer.Serialize(memoryStream, this);
            // The position must go back to zero, or the read gets an empty string.
            memoryStream.Seek(0, SeekOrigin.Begin);
            streamReader = new StreamReader(memoryStream);
            return streamReader.ReadToEnd();
        }
        finally
        {
            // The reader's Dispose also closes the stream.
            if (streamReader != null)
                streamReader.Dispose();
            if (memoryStream != null)
                memoryStream.Dispose();
        }
    }

    /// <summary>
    /// Throws on invalid XML, on a root element other than EVENT or on an unknown enum value.
    /// </summary>
    public static EVENT Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            return ((EVENT)(EVENT.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
        }
        finally
        {
            if (stringReader != null)
                stringReader.Dispose();
        }
    }

    /// <summary>
    /// Cached so that the expensive XmlSerializer construction runs once.
    /// </summary>
    private static XmlSerializer serializer;
    private static XmlSerializer Serializer
    {
        get
        {
            // Not thread-safe. Two callers can both see null and each build one.
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(EVENT));
            }
            return serializer;
        }
    }
  }
}
