using System;
using System.IO;
using System.Text;

namespace DevicesSupport.ControlPanel.Protocol
{
    /// <summary>
    /// Cuts the documents (SESSION, COMMAND, STATUS, EVENT) out of a TCP stream. The panel and the
    /// session write each document as plain UTF-8 text with nothing between documents, so one read
    /// can hold two documents, or half of one. The reader keeps what it has received and returns one
    /// whole document at a time: a document ends where its root element closes.
    /// </summary>
    public class XmlMessageReader
    {
        /// <summary>
        /// A document larger than this is taken as a broken stream.
        /// </summary>
        public const int MAX_MESSAGE_BYTES = 1024 * 1024;

        private readonly Stream m_Stream;
        private byte[] m_Buffer = new byte[4096];
        private int m_Count;

        public XmlMessageReader(Stream stream)
        {
            m_Stream = stream;
        }

        /// <summary>
        /// The next whole document, or null when the stream has ended. A read error, a time-out
        /// included, is thrown to the caller and keeps the bytes already received for the next call.
        /// </summary>
        public string ReadMessage()
        {
            while (true)
            {
                int end = findDocumentEnd(m_Buffer, m_Count);
                if (end > 0)
                {
                    string message = Encoding.UTF8.GetString(m_Buffer, 0, end);
                    Buffer.BlockCopy(m_Buffer, end, m_Buffer, 0, m_Count - end);
                    m_Count -= end;
                    return message.TrimStart('\uFEFF', ' ', '\t', '\r', '\n');
                }

                if (m_Count == m_Buffer.Length)
                {
                    if (m_Buffer.Length >= MAX_MESSAGE_BYTES)
                    {
                        throw new InvalidDataException("No complete document in " + m_Count + " bytes");
                    }
                    Array.Resize(ref m_Buffer, m_Buffer.Length * 2);
                }

                int read = m_Stream.Read(m_Buffer, m_Count, m_Buffer.Length - m_Count);
                if (read <= 0)
                {
                    return null;
                }
                m_Count += read;
            }
        }

        /// <summary>
        /// The bytes received after the last document returned; the reader forgets them.
        /// </summary>
        public byte[] TakeBuffered()
        {
            byte[] rest = new byte[m_Count];
            Buffer.BlockCopy(m_Buffer, 0, rest, 0, m_Count);
            m_Count = 0;
            return rest;
        }

        /// <summary>
        /// The name of the document's root element, or null when there is none.
        /// </summary>
        public static string RootName(string xml)
        {
            if (xml == null)
            {
                return null;
            }
            int i = 0;
            while ((i = xml.IndexOf('<', i)) >= 0 && i + 1 < xml.Length)
            {
                char c = xml[i + 1];
                if (c == '?' || c == '!' || c == '/')
                {
                    i++;
                    continue;
                }
                int start = i + 1;
                int stop = start;
                while (stop < xml.Length && !Char.IsWhiteSpace(xml[stop]) && xml[stop] != '>' && xml[stop] != '/')
                {
                    stop++;
                }
                return xml.Substring(start, stop - start);
            }
            return null;
        }

        // Only ASCII bytes are markup, and no byte of a multi-byte UTF-8 character is ASCII, so the
        // bytes can be scanned before they are decoded.
        private static int findDocumentEnd(byte[] buf, int count)
        {
            int depth = 0;
            bool started = false;
            int i = 0;
            while (i < count)
            {
                if (buf[i] != (byte)'<')
                {
                    i++;
                    continue;
                }
                if (i + 1 >= count)
                {
                    return -1;
                }

                byte next = buf[i + 1];
                if (next == (byte)'?')
                {
                    int pi = indexOf(buf, count, i + 2, "?>");
                    if (pi < 0) return -1;
                    i = pi + 2;
                    continue;
                }
                if (next == (byte)'!')
                {
                    string terminator = startsWith(buf, count, i, "<!--") ? "-->" : startsWith(buf, count, i, "<![CDATA[") ? "]]>" : ">";
                    int ci = indexOf(buf, count, i + 2, terminator);
                    if (ci < 0) return -1;
                    i = ci + terminator.Length;
                    continue;
                }

                // An element tag: find its '>' outside quoted attribute values.
                int j = i + 1;
                byte quote = 0;
                while (j < count)
                {
                    byte b = buf[j];
                    if (quote != 0)
                    {
                        if (b == quote) quote = 0;
                    }
                    else if (b == (byte)'"' || b == (byte)'\'')
                    {
                        quote = b;
                    }
                    else if (b == (byte)'>')
                    {
                        break;
                    }
                    j++;
                }
                if (j >= count)
                {
                    return -1;
                }

                if (next == (byte)'/')
                {
                    depth--;
                }
                else if (buf[j - 1] != (byte)'/')
                {
                    depth++;
                }
                started = true;
                i = j + 1;

                if (depth <= 0)
                {
                    return i;
                }
            }
            return started && depth <= 0 ? i : -1;
        }

        private static bool startsWith(byte[] buf, int count, int at, string text)
        {
            if (at + text.Length > count) return false;
            for (int k = 0; k < text.Length; k++)
            {
                if (buf[at + k] != (byte)text[k]) return false;
            }
            return true;
        }

        private static int indexOf(byte[] buf, int count, int from, string text)
        {
            for (int i = from; i + text.Length <= count; i++)
            {
                if (startsWith(buf, count, i, text)) return i;
            }
            return -1;
        }
    }
}
