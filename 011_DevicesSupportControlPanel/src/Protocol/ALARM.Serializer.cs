/*
 * Turns ALARM objects into XML text and back, and stores or loads that text as files, all through
 * one XmlSerializer per type that is created on first use and kept in a static field. Serialize
 * and the string Deserialize do the conversion; SaveToFile and LoadFromFile only add file input
 * and output around them. Each throwing method has Boolean overloads that catch any exception and
 * report it through out parameters.
 */
using System;
using System.Xml.Serialization;
using System.IO;

namespace DevicesSupport.ControlPanel.Protocol
{
  public partial class ALARM
  {
    /// <summary>
    /// Writes this object into a memory stream with the cached serializer, then rewinds and reads
    /// the bytes back as one string.
    /// </summary>
    public virtual String Serialize()
    {
        StreamReader streamReader = null;
        MemoryStream memoryStream = null;
        try
        {
            memoryStream = new MemoryStream();
            ALARM.Serializer.Serialize(memoryStream, this);
            // After writing, the position sits at the end of the data; without this rewind
            // ReadToEnd would return an empty string.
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
    /// On failure, such as malformed XML or a null string rejected by StringReader, returns false
    /// with obj null and the caught exception; on success exception stays null.
    /// </summary>
    public static Boolean Deserialize(String xml, out ALARM obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = ALARM.Deserialize(xml);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean Deserialize(String xml, out ALARM obj)
    {
        System.Exception exception = null;
        return ALARM.Deserialize(xml, out obj, out exception);
    }

    public static ALARM Deserialize(String xml)
    {
        StringReader stringReader = null;
        try
        {
            stringReader = new StringReader(xml);
            return ((ALARM)(ALARM.Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader))));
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
    /// Creates or overwrites the file with the text from Serialize plus a line terminator; since
    /// Serialize is virtual, an override changes what is written.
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

    public static Boolean LoadFromFile(String fileName, out ALARM obj, out System.Exception exception)
    {
        exception = null;
        obj = null;
        try
        {
            obj = ALARM.LoadFromFile(fileName);
            return true;
        }
        catch (System.Exception ex)
        {
            exception = ex;
            return false;
        }
    }

    public static Boolean LoadFromFile(String fileName, out ALARM obj)
    {
        System.Exception exception = null;
        return ALARM.LoadFromFile(fileName, out obj, out exception);
    }

    /// <summary>
    /// Reads the whole file and parses it with Deserialize; FileMode.Open makes a missing file
    /// throw rather than be created.
    /// </summary>
    public static ALARM LoadFromFile(String fileName)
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
            return ALARM.Deserialize(xmlString);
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
    private static XmlSerializer Serializer
    {
        get
        {
            if ((serializer == null))
            {
                serializer = new XmlSerializer(typeof(ALARM));
            }
            return serializer;
        }
    }
  }
}
