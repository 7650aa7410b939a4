// The alarm panel's stand-in: how its documents travel on a connection (UTF-8, one after another).

using System;
using System.IO;
using System.Text;

namespace PanelStandIn
{
    /// <summary>
    /// How the documents travel: each as UTF-8 text, one after the other, as ControlPanelSession
    /// writes them. DevicesSupport.ControlPanel.Protocol.XmlMessageReader cuts them apart again.
    /// </summary>
    public static class Wire
    {
        public static void Send(Stream stream, string xml)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(xml);
            stream.Write(bytes, 0, bytes.Length);
            stream.Flush();
        }

        /// <summary>
        /// The panel code in a SESSION's CODE, as ControlPanelSession.EncryptDecrypt wrote it: each
        /// character XOR the key "ILOVEFR" (repeated), as two hex digits. Null when the text is not
        /// such a code.
        /// </summary>
        public static string DecodePanelCode(string hex)
        {
            const string key = "ILOVEFR";
            if (hex == null || hex.Length % 2 != 0)
            {
                return null;
            }
            StringBuilder code = new StringBuilder(hex.Length / 2);
            for (int i = 0; i < hex.Length / 2; i++)
            {
                int value;
                if (!Int32.TryParse(hex.Substring(2 * i, 2), System.Globalization.NumberStyles.HexNumber, null, out value))
                {
                    return null;
                }
                code.Append((char)(value ^ key[i % key.Length]));
            }
            return code.ToString();
        }
    }

    /// <summary>
    /// A stream that first gives back bytes already read from the connection (those that came with
    /// the first document), then reads on from the connection. Writes go to the connection.
    /// </summary>
    public class PrefixedStream : Stream
    {
        private readonly byte[] m_Prefix;
        private int m_PrefixPos;
        private readonly Stream m_Inner;

        public PrefixedStream(byte[] prefix, Stream inner)
        {
            m_Prefix = prefix ?? new byte[0];
            m_Inner = inner;
        }

        public override int Read(byte[] buffer, int offset, int count)
        {
            if (m_PrefixPos < m_Prefix.Length)
            {
                int n = Math.Min(count, m_Prefix.Length - m_PrefixPos);
                Buffer.BlockCopy(m_Prefix, m_PrefixPos, buffer, offset, n);
                m_PrefixPos += n;
                return n;
            }
            return m_Inner.Read(buffer, offset, count);
        }

        public override void Write(byte[] buffer, int offset, int count) { m_Inner.Write(buffer, offset, count); }
        public override void Flush() { m_Inner.Flush(); }
        public override bool CanRead { get { return true; } }
        public override bool CanWrite { get { return m_Inner.CanWrite; } }
        public override bool CanSeek { get { return false; } }
        public override bool CanTimeout { get { return m_Inner.CanTimeout; } }
        public override int ReadTimeout { get { return m_Inner.ReadTimeout; } set { m_Inner.ReadTimeout = value; } }
        public override int WriteTimeout { get { return m_Inner.WriteTimeout; } set { m_Inner.WriteTimeout = value; } }
        public override long Length { get { throw new NotSupportedException(); } }
        public override long Position { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public override long Seek(long offset, SeekOrigin origin) { throw new NotSupportedException(); }
        public override void SetLength(long value) { throw new NotSupportedException(); }

        protected override void Dispose(bool disposing)
        {
            if (disposing) m_Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
