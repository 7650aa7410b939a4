/*
 * Serializes MODULE objects, including their bus position, area, config and repeated status
 * entries, to XML text and files and reads them back. Every path goes through one lazily created
 * XmlSerializer held in a static field: SaveToFile calls Serialize, and LoadFromFile calls
 * Deserialize after reading the whole file. Paired Boolean overloads catch exceptions and return
 * false instead.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class MODULE
  {
    /// <summary>
    /// Because this method is virtual, an override also changes the text that SaveToFile writes for
    /// a MODULE.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            MODULE.Serializer.Serialize(memoryStream, this);
            // Rewinding is required because the stream position is at the end after serializing,
            // and reading from there gives an empty string.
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

    public static Boolean Deserialize(String xml, out MODULE obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = MODULE.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out MODULE obj)
    {
        System.Exception exception = null;
        return MODULE.Deserialize(xml, out obj, out exception);
    }

    /// <summary>
    /// Throws on failure; a null xml fails in the StringReader constructor with
    /// ArgumentNullException before any parsing.
    /// </summary>
    public static MODULE Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            return ((MODULE)(MODULE.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
        }
        finally
        {
            if (stringReader != null)
                stringReader.Dispose();
        }
    }
    
    /// <summary>
    /// Reports success as true; on an I/O or serialization error it returns false and hands back
    /// the caught exception.
    /// </summary>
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
            streamWriter.Close();
        }
        finally
        {
            if (streamWriter != null)
                streamWriter.Dispose();
        }
    }

    public static Boolean LoadFromFile(String fileName, out MODULE obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = MODULE.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean LoadFromFile(String fileName, out MODULE obj)
    {
        System.Exception exception = null;
        return MODULE.LoadFromFile(fileName, out obj, out exception);
    }

    public static MODULE LoadFromFile(String fileName)
    {
        FileStream file = null;
        StreamReader sr = null;
        try
        {
            // Opened read-only with FileMode.Open, so a missing file throws FileNotFoundException,
            // which the Boolean overloads turn into false.
            file = new FileStream(fileName, FileMode.Open, FileAccess.Read);
            sr = new StreamReader(file);
            String xmlString = sr.ReadToEnd();
            sr.Close();
            file.Close();
            return MODULE.Deserialize(xmlString);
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
    /// Building an XmlSerializer for a type is costly, so one instance is made on first use and
    /// cached for all later calls.
    /// </summary>
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(MODULE));
            }
            return serializer;
        }
    }
  }
}
