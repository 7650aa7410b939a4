/*
 * Converts BUS_POSITION objects, each a LINK and ADDRESS pair, to and from XML strings and files.
 * One XmlSerializer for the type is built lazily and shared by every call. Serialize and the
 * string Deserialize do the real work, while the file methods wrap them with disk input and
 * output. The Boolean overloads replace exceptions with a true or false result plus an optional
 * out exception.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class BUS_POSITION
  {
    /// <summary>
    /// The output is whatever the cached serializer writes into the memory stream, read back as
    /// text after rewinding to the start.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            BUS_POSITION.Serializer.Serialize(memoryStream, this);
            memoryStream.Seek(0, SeekOrigin.Begin);
            streamReader = new StreamReader(memoryStream);
            return streamReader.ReadToEnd();
        }
        finally
        {
            if (streamReader != null)
                streamReader.Dispose();
            if (memoryStream != null)
                memoryStream.Dispose();
        }
    }

    /// <summary>
    /// Catches every exception from the throwing Deserialize, so a bad document yields false and a
    /// null obj instead of an exception reaching the caller.
    /// </summary>
    public static Boolean Deserialize(String xml, out BUS_POSITION obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = BUS_POSITION.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out BUS_POSITION obj)
    {
        System.Exception exception = null;
        return BUS_POSITION.Deserialize(xml, out obj, out exception);
    }

    public static BUS_POSITION Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            // XmlSerializer wraps parse and type errors in an InvalidOperationException whose
            // message gives the line and position and whose inner exception holds the cause.
            return ((BUS_POSITION)(BUS_POSITION.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
        }
        finally
        {
            if (stringReader != null)
                stringReader.Dispose();
        }
    }
    
    public virtual Boolean SaveToFile(String fileName, out System.Exception exception)
    {
        exception = null;
        try
        {
            this.SaveToFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }

    }

    public virtual void SaveToFile(String fileName)
    {
        StreamWriter streamWriter = null;
        try
        {
            String xmlString = this.Serialize();
            FileInfo xmlFile = new FileInfo(fileName);
            streamWriter = xmlFile.CreateText();
            streamWriter.WriteLine(xmlString);
            // Closing here flushes the text to disk; the Dispose in finally still runs and also
            // covers a throw from WriteLine.
            streamWriter.Close();
        }
        finally
        {
            if (streamWriter != null)
                streamWriter.Dispose();
        }
    }

    public static Boolean LoadFromFile(String fileName, out BUS_POSITION obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = BUS_POSITION.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    /// <summary>
    /// Discards the exception detail, leaving only success in the return value and the loaded
    /// object, or null, in obj.
    /// </summary>
    public static Boolean LoadFromFile(String fileName, out BUS_POSITION obj)
    {
        System.Exception exception = null;
        return BUS_POSITION.LoadFromFile(fileName, out obj, out exception);
    }

    public static BUS_POSITION LoadFromFile(String fileName)
    {
        FileStream file = null;
        StreamReader sr = null;
        try
        {
            file = new FileStream(fileName, FileMode.Open, FileAccess.Read);
            sr = new StreamReader(file);
            String xmlString = sr.ReadToEnd();
            sr.Close();
            file.Close();
            return BUS_POSITION.Deserialize(xmlString);
        }
        finally
        {
            if (file != null)
                file.Dispose();
            if (sr != null)
                sr.Dispose();
        }
    }    
    
    private static XmlSerializer serializer;
    /// <summary>
    /// Created on first access and then reused; all instances and all methods in this file share
    /// the one serializer.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(BUS_POSITION));
            }
            return serializer;
        }
    }
  }
}
