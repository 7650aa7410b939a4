/*
 * Reads and writes TIME objects, each a count with a unit, as XML strings and files. The throwing
 * Serialize and Deserialize do the conversion with a lazily created XmlSerializer kept in a static
 * field. SaveToFile and LoadFromFile add file access around them, and Boolean overloads catch any
 * exception and return false with it.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class TIME
  {
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            TIME.Serializer.Serialize(memoryStream, this);
            // Without this rewind the reader would start at the end of the written data and return
            // an empty string.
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
    /// On success obj holds the parsed TIME and exception is null; on any failure obj stays null
    /// and false is returned.
    /// </summary>
    public static Boolean Deserialize(String xml, out TIME obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = TIME.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out TIME obj)
    {
        System.Exception exception = null;
        return TIME.Deserialize(xml, out obj, out exception);
    }

    public static TIME Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            // XmlSerializer signals bad or mismatched XML with an InvalidOperationException, and
            // this method lets it reach the caller.
            return ((TIME)(TIME.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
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

    /// <summary>
    /// Writes the serialized text, then a line terminator, to a file that is created or
    /// overwritten.
    /// </summary>
    public virtual void SaveToFile(String fileName)
    {
        StreamWriter streamWriter = null;
        try
        {
            String xmlString = this.Serialize();
            FileInfo xmlFile = new FileInfo(fileName);
            streamWriter = xmlFile.CreateText();
            streamWriter.WriteLine(xmlString);
            streamWriter.Close();
        }
        finally
        {
            if (streamWriter != null)
                streamWriter.Dispose();
        }
    }

    public static Boolean LoadFromFile(String fileName, out TIME obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = TIME.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    /// <summary>
    /// Convenience form that keeps the success flag and the result but discards the exception.
    /// </summary>
    public static Boolean LoadFromFile(String fileName, out TIME obj)
    {
        System.Exception exception = null;
        return TIME.LoadFromFile(fileName, out obj, out exception);
    }

    public static TIME LoadFromFile(String fileName)
    {
        FileStream file = null;
        StreamReader sr = null;
        try
        {
            // Read-only FileMode.Open: a missing file throws FileNotFoundException instead of
            // being created.
            file = new FileStream(fileName, FileMode.Open, FileAccess.Read);
            sr = new StreamReader(file);
            String xmlString = sr.ReadToEnd();
            sr.Close();
            file.Close();
            return TIME.Deserialize(xmlString);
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
    /// Built once on first access and reused by every later serialize or deserialize call for TIME.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(TIME));
            }
            return serializer;
        }
    }
  }
}
