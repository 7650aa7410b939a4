/*
 * Saves and restores OUTPUTCONFIG objects, with their nested module, times and event list, as XML
 * strings or files. One XmlSerializer for the type is created on first use and held in a static
 * field for all calls. Serialize and the string Deserialize carry the conversion. The file methods
 * read or write whole files around them, and Boolean overloads turn exceptions into a false
 * result.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class OUTPUTCONFIG
  {
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            OUTPUTCONFIG.Serializer.Serialize(memoryStream, this);
            // Moves back to the start of the freshly written stream; otherwise ReadToEnd would
            // begin at the end and read nothing.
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
    /// Try-style wrapper: returns true with obj set, or false with obj null and the exception that
    /// stopped parsing.
    /// </summary>
    public static Boolean Deserialize(String xml, out OUTPUTCONFIG obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = OUTPUTCONFIG.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    /// <summary>
    /// Calls the three-argument overload and drops its exception, for callers that only need the
    /// outcome.
    /// </summary>
    public static Boolean Deserialize(String xml, out OUTPUTCONFIG obj)
    {
        System.Exception exception = null;
        return OUTPUTCONFIG.Deserialize(xml, out obj, out exception);
    }

    public static OUTPUTCONFIG Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            return ((OUTPUTCONFIG)(OUTPUTCONFIG.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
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
    /// The file contents are exactly the string from Serialize plus one line terminator, and any
    /// existing file at fileName is overwritten.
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

    /// <summary>
    /// Any exception from opening, reading or parsing the file, such as a missing path or invalid
    /// XML, ends up in exception with a false result.
    /// </summary>
    public static Boolean LoadFromFile(String fileName, out OUTPUTCONFIG obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = OUTPUTCONFIG.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean LoadFromFile(String fileName, out OUTPUTCONFIG obj)
    {
        System.Exception exception = null;
        return OUTPUTCONFIG.LoadFromFile(fileName, out obj, out exception);
    }

    public static OUTPUTCONFIG LoadFromFile(String fileName)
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
            return OUTPUTCONFIG.Deserialize(xmlString);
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
    /// Every Serialize and Deserialize call here goes through this one cached serializer, which is
    /// created the first time it is needed.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(OUTPUTCONFIG));
            }
            return serializer;
        }
    }
  }
}
