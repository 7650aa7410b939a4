/*
 * Converts OUTPUTCONFIGEVENT objects to XML and back, either as strings or as files on disk. All
 * conversions share one XmlSerializer created lazily for the type. The file methods are thin
 * layers that call Serialize before writing or Deserialize after reading the full file. Each
 * throwing operation also has Boolean forms that catch exceptions and pass them out through
 * parameters.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class OUTPUTCONFIGEVENT
  {
    /// <summary>
    /// Serializes into a memory stream with the cached serializer, rewinds, and decodes the bytes
    /// as text with a StreamReader.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            OUTPUTCONFIGEVENT.Serializer.Serialize(memoryStream, this);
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

    public static Boolean Deserialize(String xml, out OUTPUTCONFIGEVENT obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            // Any exception thrown here, not only XML errors, is caught below and turned into a
            // false result.
            obj = OUTPUTCONFIGEVENT.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out OUTPUTCONFIGEVENT obj)
    {
        System.Exception exception = null;
        return OUTPUTCONFIGEVENT.Deserialize(xml, out obj, out exception);
    }

    /// <summary>
    /// Builds an XmlReader over the string and lets the cached serializer read one
    /// OUTPUTCONFIGEVENT document; failures propagate to the caller.
    /// </summary>
    public static OUTPUTCONFIGEVENT Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            return ((OUTPUTCONFIGEVENT)(OUTPUTCONFIGEVENT.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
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
            // Delegates to the virtual throwing SaveToFile, so an override of that method also
            // changes this Boolean form.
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
            // CreateText creates the file or truncates an existing one, so earlier contents are
            // replaced rather than appended to.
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

    public static Boolean LoadFromFile(String fileName, out OUTPUTCONFIGEVENT obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = OUTPUTCONFIGEVENT.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean LoadFromFile(String fileName, out OUTPUTCONFIGEVENT obj)
    {
        System.Exception exception = null;
        return OUTPUTCONFIGEVENT.LoadFromFile(fileName, out obj, out exception);
    }

    /// <summary>
    /// Reads all text from the file, closes it, and parses the text with Deserialize; a missing
    /// file throws FileNotFoundException.
    /// </summary>
    public static OUTPUTCONFIGEVENT LoadFromFile(String fileName)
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
            return OUTPUTCONFIGEVENT.Deserialize(xmlString);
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
    /// Shared across all instances: the first call creates the serializer for OUTPUTCONFIGEVENT,
    /// and every later call reuses it.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(OUTPUTCONFIGEVENT));
            }
            return serializer;
        }
    }
  }
}
