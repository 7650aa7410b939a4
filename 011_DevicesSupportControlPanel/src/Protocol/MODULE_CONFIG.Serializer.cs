/*
 * Provides XML string and file round trips for MODULE_CONFIG objects. Serialize writes through a
 * cached XmlSerializer into memory and returns the text, and Deserialize parses text back.
 * SaveToFile and LoadFromFile move that text to and from disk, so a saved file loads with
 * LoadFromFile. Boolean overloads of the throwing methods catch any exception and report it
 * through out parameters.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class MODULE_CONFIG
  {
    /// <summary>
    /// Produces the full XML document for this object by serializing into a memory stream and
    /// reading it back from the start.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            MODULE_CONFIG.Serializer.Serialize(memoryStream, this);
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
    /// obj and exception are cleared first so both have defined values on every return path; a
    /// false result means obj is null.
    /// </summary>
    public static Boolean Deserialize(String xml, out MODULE_CONFIG obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = MODULE_CONFIG.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out MODULE_CONFIG obj)
    {
        System.Exception exception = null;
        return MODULE_CONFIG.Deserialize(xml, out obj, out exception);
    }

    public static MODULE_CONFIG Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            // The string passes through StringReader and XmlReader into the cached serializer; the
            // cast holds because that serializer was built for MODULE_CONFIG.
            return ((MODULE_CONFIG)(MODULE_CONFIG.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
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
            // WriteLine appends a line terminator after the XML; XmlReader accepts trailing
            // whitespace after the root element, so LoadFromFile still reads the file back.
            streamWriter.WriteLine(xmlString);
            streamWriter.Close();
        }
        finally
        {
            if (streamWriter != null)
                streamWriter.Dispose();
        }
    }

    public static Boolean LoadFromFile(String fileName, out MODULE_CONFIG obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = MODULE_CONFIG.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean LoadFromFile(String fileName, out MODULE_CONFIG obj)
    {
        System.Exception exception = null;
        return MODULE_CONFIG.LoadFromFile(fileName, out obj, out exception);
    }

    /// <summary>
    /// Reads the entire file into one string before parsing and hands it to Deserialize, so file
    /// and string inputs follow the same rules.
    /// </summary>
    public static MODULE_CONFIG LoadFromFile(String fileName)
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
            return MODULE_CONFIG.Deserialize(xmlString);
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
    /// Lazily initialized: the first access builds the serializer for MODULE_CONFIG, and later
    /// accesses return the same object.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(MODULE_CONFIG));
            }
            return serializer;
        }
    }
  }
}
