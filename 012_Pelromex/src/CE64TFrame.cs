// The framing of the link between CE64TComm (the driver side) and the panel. The original
// wire format is not in the project's files, so this one is kept plain; the panel stand-in
// (stubs/PanelStandIn) links this same file, so both ends read and write one format.
//
//   0x02 | type | len lo | len hi | payload (len bytes) | sum
//
// sum is the low byte of the sum of type, len lo, len hi and every payload byte. A reply has
// the type of its request in lower case ('U' is answered by 'u').
//
//   'A' open a session   [user type][session type][user code, ASCII]   'a' [answer][model][info]
//   'C' close a session  (empty)                                      'c' [0]
//   'U' read a block     [module][the driver's 8-byte request]        'u' [status][info][record]
//   'D' write a block    [module][opcode][record], as 003 writes it   'd' [status][info]
//   'M' monitor poll     (empty)                                      'm' entries
//
// answer: 0 accepted, 1 wrong code, 2 session type not allowed, 3 another session is open.
// status: 0 done, 1 no session, 2 unknown opcode, 3 wrong length, 4 bad parameter.
// info: what the panel has to tell besides the reply (0 nothing; 114, O_CRC_REQ, when its CRC
// is ready to be read). A monitor entry is [name length][name, ASCII][data length][data].
// module: the address the block is for (the driver's IndirizzoModulo; 30 the panel itself, else
// an external module on its bus).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Pelromex
{
    internal static class CE64TFrame
    {
        public const byte STX = 0x02;
        public const byte OPEN = (byte)'A';
        public const byte CLOSE = (byte)'C';
        public const byte UPLOAD = (byte)'U';
        public const byte DOWNLOAD = (byte)'D';
        public const byte MONITOR = (byte)'M';

        public const byte ST_OK = 0;
        public const byte ST_NO_SESSION = 1;
        public const byte ST_UNKNOWN_OPCODE = 2;
        public const byte ST_WRONG_LENGTH = 3;
        public const byte ST_BAD_PARAMETER = 4;

        public static byte ReplyType(byte requestType)
        {
            return (byte)(requestType | 0x20);
        }

        public static byte[] Build(byte type, byte[] payload)
        {
            if (payload == null) payload = new byte[0];
            if (payload.Length > 0xFFFF) throw new ArgumentException("payload too long");
            byte[] f = new byte[payload.Length + 5];
            f[0] = STX;
            f[1] = type;
            f[2] = (byte)(payload.Length & 0xFF);
            f[3] = (byte)(payload.Length >> 8);
            Buffer.BlockCopy(payload, 0, f, 4, payload.Length);
            int sum = 0;
            for (int i = 1; i < f.Length - 1; i++) sum += f[i];
            f[f.Length - 1] = (byte)sum;
            return f;
        }

        /// <summary>
        /// Reads one frame; readByte returns the next byte or -1 at the end of the stream (a
        /// timeout is the reader's own exception). Bytes before a 0x02 are skipped. A frame whose
        /// sum is wrong throws InvalidDataException.
        /// </summary>
        public static byte[] Read(Func<int> readByte, out byte type)
        {
            int b;
            do
            {
                b = readByte();
                if (b < 0) throw new EndOfStreamException("link closed");
            } while (b != STX);
            int t = Next(readByte), lo = Next(readByte), hi = Next(readByte);
            int len = lo | (hi << 8);
            byte[] payload = new byte[len];
            int sum = t + lo + hi;
            for (int i = 0; i < len; i++)
            {
                payload[i] = (byte)Next(readByte);
                sum += payload[i];
            }
            int chk = Next(readByte);
            if ((byte)sum != chk) throw new InvalidDataException("frame sum mismatch");
            type = (byte)t;
            return payload;
        }

        private static int Next(Func<int> readByte)
        {
            int b = readByte();
            if (b < 0) throw new EndOfStreamException("link closed inside a frame");
            return b;
        }

        public static byte[] MonitorEntries(IList<KeyValuePair<string, byte[]>> entries)
        {
            MemoryStream ms = new MemoryStream();
            foreach (KeyValuePair<string, byte[]> e in entries)
            {
                byte[] name = Encoding.ASCII.GetBytes(e.Key);
                ms.WriteByte((byte)name.Length);
                ms.Write(name, 0, name.Length);
                ms.WriteByte((byte)e.Value.Length);
                ms.Write(e.Value, 0, e.Value.Length);
            }
            return ms.ToArray();
        }

        public static Dictionary<string, byte[]> ParseMonitorEntries(byte[] payload)
        {
            Dictionary<string, byte[]> d = new Dictionary<string, byte[]>();
            int p = 0;
            while (p < payload.Length)
            {
                int nl = payload[p++];
                string name = Encoding.ASCII.GetString(payload, p, nl);
                p += nl;
                int dl = payload[p++];
                byte[] data = new byte[dl];
                Buffer.BlockCopy(payload, p, data, 0, dl);
                p += dl;
                d[name] = data;
            }
            return d;
        }
    }
}
