// The alarm panel's stand-in: its memory (configuration blocks, event log, remote keypad).

using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace PanelStandIn
{
    /// <summary>
    /// One configuration block of the panel as the driver (010, CE64TDrv) reads and writes it: its
    /// opcode, its record length (the driver's request length for that opcode) and how many leading
    /// bytes name the item. A read names the item in the request's parameter bytes (Par1, Par2);
    /// a write carries the opcode and the record only, so the item is named by the record's first
    /// bytes, as in the commands 003 writes (ComArea.dat is opcode 83, the area, the command).
    /// </summary>
    public class BlockKind
    {
        public BlockKind(byte opcode, string name, int length, int keyBytes, bool writable)
        {
            Opcode = opcode;
            Name = name;
            Length = length;
            KeyBytes = keyBytes;
            Writable = writable;
        }

        public byte Opcode { get; private set; }
        public string Name { get; private set; }
        public int Length { get; private set; }
        public int KeyBytes { get; private set; }
        public bool Writable { get; private set; }
    }

    /// <summary>
    /// One entry of the panel's event log. Its code is the old protocol's (O_MEM_EV_100), as 003's
    /// frmEventi.StringaEvento reads it: 2 and 3 a line's restore and alarm (the item the line from
    /// 0), 6 and 7 an arm and a disarm (the item the code's user from 0, the partition), 25 an
    /// output switched (the item the output from 0, the partition 1 on, 0 off), 4 a configuration
    /// written (a device's, item 0 and partition 0: " n. 00"); 5 and 11 (a session opened, a wrong
    /// code) carry no detail.
    /// </summary>
    public class PanelEvent
    {
        /// <summary>The area of an event that belongs to none (003 shows it as "S").</summary>
        public const byte SYSTEM_AREA = 15;

        public const byte EV_LINE_RESTORED = 2;
        public const byte EV_LINE_ALARM = 3;
        public const byte EV_CONFIGURATION_WRITTEN = 4;
        public const byte EV_SESSION_OPENED = 5;
        public const byte EV_ARMED = 6;
        public const byte EV_DISARMED = 7;
        public const byte EV_WRONG_CODE = 11;
        public const byte EV_OUTPUT_CHANGED = 25;

        public DateTime Time;
        public byte Area;
        public byte Code;
        public byte Item;
        public byte Partition;
        public byte Extra;

        /// <summary>Year from 2004, month, day, hour, minute, area, event, code, partition, the source (0, a keypad).</summary>
        public byte[] ToRecord()
        {
            return new byte[]
            {
                (byte)Math.Max(0, Time.Year - 2004), (byte)Time.Month, (byte)Time.Day, (byte)Time.Hour, (byte)Time.Minute,
                Area, Code, Item, Partition, 0,
            };
        }

        /// <summary>The O_MEM_EV code of an arm (a disarm is the next), which carries two type bytes.</summary>
        public const byte EV_NP_ARMED = 52;

        /// <summary>
        /// An O_MEM_EV event, as 003's StringaEventoNP and LunghezzaDatiEvento read it: year from
        /// 2000, month, day, hour, minute, area (255 none), code, subcode (8 bytes). An arm or
        /// disarm is EV_NP_ARMED or the next (the subcode the user), with two type bytes after: the
        /// partition and 1 for a total arm (Extra); a line's alarm or restore keeps its code (1 to 8
        /// are lines'); a session opened is 128 (a connection, the subcode the user); an output
        /// switched 125 on or 126 off (the subcode the user, Extra; the output a type byte); a
        /// configuration written 116 and a wrong code 117 (no detail).
        /// </summary>
        public byte[] ToRecordNP()
        {
            byte code = Code, sub = Item;
            byte[] type = new byte[0];
            switch (Code)
            {
                case EV_ARMED:
                case EV_DISARMED:
                    code = (byte)(EV_NP_ARMED + Code - EV_ARMED);
                    type = new byte[] { Partition, Extra };
                    break;
                case EV_SESSION_OPENED: code = 128; break;
                case EV_OUTPUT_CHANGED:
                    code = (byte)(Partition != 0 ? 125 : 126);
                    sub = Extra;
                    type = new byte[] { Item };
                    break;
                case EV_CONFIGURATION_WRITTEN: code = 116; break;
                case EV_WRONG_CODE: code = 117; break;
            }
            byte[] head = new byte[]
            {
                (byte)Math.Max(0, Time.Year - 2000), (byte)Time.Month, (byte)Time.Day, (byte)Time.Hour, (byte)Time.Minute,
                Area == SYSTEM_AREA ? (byte)255 : Area, code, sub,
            };
            return head.Concat(type).ToArray();
        }

        public override string ToString()
        {
            return Time.ToString("yyyy-MM-dd HH:mm") + " area " + (Area == SYSTEM_AREA ? "S" : (Area + 1).ToString())
                + " event " + Code + " item " + Item;
        }
    }

    /// <summary>The remote keypad the panel plays: two 16-character lines, its LEDs and the code typed so far.</summary>
    public class Keypad
    {
        public const int WIDTH = 16;
        public const byte LED_ARMED = 1;
        public const byte LED_MAINS = 2;
        public const byte LED_ALARM = 4;
        public const byte KEY_ENTER = 13;
        public const byte KEY_CLEAR = 27;

        public byte Address;
        public string Line1 = "";
        public string Line2 = "";
        public byte Led;
        public byte LedFunction;
        public byte Sound;
        public string Entry = "";
    }

    /// <summary>
    /// The panel's memory, kept with its state: every configuration block the driver reads and
    /// writes, the event log, the lines' and outputs' settings that commands change, and the remote
    /// keypad. A block never written reads blank (zeros, with the item's own number in its key
    /// bytes), unless the file named by --memory gave it; every write is kept, and saved back to
    /// that file.
    /// </summary>
    public partial class PanelState
    {
        #region Opcodes of the driver (010, CE64TDrv.OpCodeConst) and their record lengths (LStructConst)
        public const byte O_AREA_STRUCT = 1;
        public const byte O_LINEA_STRUCT = 2;
        public const byte O_USCITA_STRUCT = 3;
        public const byte O_PART_STRUCT = 4;
        public const byte O_USER_STRUCT = 5;
        public const byte O_ACTION_STRUCT = 7;
        public const byte O_KEYB_STRUCT = 9;
        public const byte O_NOMI = 10;
        public const byte O_MEM_EV_100 = 22;
        public const byte O_STATO_KEYB = 49;
        public const byte O_KEY_PRESSED = 50;
        public const byte O_COM_AREA = 83;
        public const byte O_COM_USC_ALL = 84;
        public const byte O_COM_LIN_ALL = 113;
        public const byte O_CRC_REQ = 114;
        public const byte O_SW_VERSION = 115;
        public const byte O_MEM_EV = 136;
        public const byte O_SW_VERSION_B = 141;
        public const byte O_CRC_REQ_B = 140;
        public const byte O_END_INVIO = 142;

        public const int L_MEM_EV_100 = 1000;
        public const int L_MEM_EV = 84;
        public const int L_STATO_KEYB = 37;
        public const int L_COM_LIN_ALL = 32;
        public const int L_COM_USC_ALL = 40;
        public const int L_CRC_REQ = 106;
        public const int L_CRC_REQ_B = 48;
        public const int MAX_LINES = 64;
        public const int MAX_OUTPUTS = 48;
        public const int MAX_AREAS = 8;

        /// <summary>
        /// Every block: opcode, name, record length, key bytes, writable. The status and log blocks
        /// (line status, events, keypad, version, CRC) are answered from the state instead.
        /// </summary>
        public static readonly BlockKind[] BlockKinds =
        {
            new BlockKind(1, "AREA", 74, 1, true),
            new BlockKind(2, "LINEA", 8, 1, true),
            new BlockKind(3, "USCITA", 45, 1, true),
            new BlockKind(4, "PART", 10, 1, true),
            new BlockKind(5, "USER", 41, 1, true),
            new BlockKind(6, "PO", 14, 0, true),
            new BlockKind(7, "ACTION", 12, 2, true),
            new BlockKind(8, "FEST", 96, 0, true),
            new BlockKind(9, "KEYB", 11, 1, true),
            new BlockKind(10, "NOMI", 1025, 1, true),
            new BlockKind(11, "NOMI_SHORT", 130, 2, true),
            new BlockKind(12, "MODULI", 9, 1, true),
            new BlockKind(13, "MOD_IN_OUT", 10, 2, true),
            new BlockKind(14, "ALIMENT", 24, 1, true),
            new BlockKind(15, "ASC_AMB", 16, 1, true),
            new BlockKind(16, "RUBRICA", 35, 1, true),
            new BlockKind(17, "CANALE", 37, 1, true),
            new BlockKind(18, "CANALE_AD", 187, 1, true),
            new BlockKind(19, "COMB_OPT", 68, 0, true),
            new BlockKind(20, "EEPROM", 1025, 1, true),
            new BlockKind(23, "ENABLE_ADMIN", 2, 0, true),
            new BlockKind(24, "AREE_ALL", 584, 0, false),
            new BlockKind(25, "LINEE_ALL", 455, 0, false),
            new BlockKind(26, "PART_ALL", 288, 0, false),
            new BlockKind(27, "ACTION_AREA", 401, 1, true),
            new BlockKind(28, "KEYB_ALL", 160, 0, false),
            new BlockKind(29, "MODULI_ALL", 80, 0, false),
            new BlockKind(30, "MOD_IN_OUT_ALL", 270, 0, false),
            new BlockKind(31, "CHIAVI_EL", 640, 0, true),
            new BlockKind(112, "SERIALS_MOD", 792, 0, true),
            new BlockKind(116, "AREA_B", 36, 1, true),
            new BlockKind(117, "LINEA_B", 13, 1, true),
            new BlockKind(118, "USCITA_B", 7, 1, true),
            new BlockKind(119, "EVENTI", 6, 3, true),
            new BlockKind(120, "PART_B", 11, 1, true),
            new BlockKind(121, "USER_B", 28, 1, true),
            new BlockKind(122, "CENTRALE", 7, 0, true),
            new BlockKind(124, "KEYB_B", 7, 1, true),
            new BlockKind(125, "SUPERT", 7, 2, true),
            new BlockKind(126, "MPE", 2, 2, true),
            new BlockKind(127, "RUBRICA_B", 36, 1, true),
            new BlockKind(128, "CANALE_B", 10, 1, true),
            new BlockKind(129, "CANALE_AD1", 103, 1, true),
            new BlockKind(130, "CANALE_AD2", 85, 1, true),
            new BlockKind(131, "CANALE_SMS", 164, 1, true),
            new BlockKind(132, "CANALE_TELE", 4, 1, true),
            new BlockKind(133, "COMB_OPT_B", 58, 0, true),
            new BlockKind(134, "COMB_OPT_AREA", 7, 1, true),
            new BlockKind(135, "EEPROM_B", 66, 2, true),
            new BlockKind(137, "CHIAVI_EL_B", 81, 1, true),
            new BlockKind(138, "SERIALS_MOD_B", 90, 2, true),
            new BlockKind(139, "ACTION_AREA_B", 202, 2, true),
            new BlockKind(143, "ML_NETWORK", 21, 0, true),
            new BlockKind(144, "IFR_COMMON_CFG", 55, 0, true),
            new BlockKind(145, "IFR_DEV_NUM", 70, 0, true),
            new BlockKind(146, "IFR_DEV_STRUCT", 17, 2, true),
            new BlockKind(147, "IFR_KEY_STRUCT", 4, 2, true),
            new BlockKind(148, "IFR_MOD_VIRT_STRUCT", 17, 2, true),
        };
        #endregion

        private readonly Dictionary<string, byte[]> m_Blocks = new Dictionary<string, byte[]>();
        private readonly List<PanelEvent> m_Events = new List<PanelEvent>();
        private readonly Dictionary<byte, Keypad> m_Keypads = new Dictionary<byte, Keypad>();
        private readonly byte[] m_LineSettings = new byte[L_COM_LIN_ALL];
        private string m_MemoryFile;

        /// <summary>The panel's model (003's PanelModel; 0 is CE64T), told when a session opens.</summary>
        public byte Model;

        /// <summary>A CE64's models (012's Utils.GetFamigliaCentrale), which speak the old protocol.</summary>
        public bool OldProtocol { get { return Model == 0 || Model == 1 || Model == 2 || Model == 8; } }
        /// <summary>The firmware version, major and minor, read with O_SW_VERSION.</summary>
        public byte FirmwareMajor = 1;
        public byte FirmwareMinor = 0;
        /// <summary>What the panel has to tell besides its replies: O_CRC_REQ once its CRC is computed.</summary>
        public byte Info;

        public PanelState()
        {
            Changed += logChange;
        }

        public static BlockKind FindBlock(byte opcode)
        {
            return BlockKinds.FirstOrDefault(k => k.Opcode == opcode);
        }

        private static string key(BlockKind kind, byte[] item)
        {
            StringBuilder sb = new StringBuilder(kind.Opcode.ToString(CultureInfo.InvariantCulture));
            for (int i = 0; i < kind.KeyBytes; i++)
            {
                sb.Append(' ').Append(item[i].ToString(CultureInfo.InvariantCulture));
            }
            return sb.ToString();
        }

        #region Memory
        /// <summary>
        /// Reads the memory file given with --memory, when it exists: one block a line,
        /// "opcode [key bytes] : hex of the record" ('#' starts a comment). Writes are saved back to it.
        /// </summary>
        public void LoadMemory(string fileName)
        {
            lock (SyncRoot)
            {
                m_MemoryFile = fileName;
                if (fileName == null || !File.Exists(fileName))
                {
                    return;
                }
                string[] lines = File.ReadAllLines(fileName);
                for (int n = 0; n < lines.Length; n++)
                {
                    string line = lines[n];
                    int hash = line.IndexOf('#');
                    if (hash >= 0) line = line.Substring(0, hash);
                    if (line.Trim().Length == 0) continue;
                    int colon = line.IndexOf(':');
                    string[] head = (colon < 0 ? "" : line.Substring(0, colon)).Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                    // A block of an external module starts with "W" and its address.
                    string prefix = head.Length > 0 && head[0].StartsWith("W") ? head[0] + " " : "";
                    head = head.Skip(prefix.Length > 0 ? 1 : 0).ToArray();
                    byte opcode;
                    BlockKind kind = head.Length > 0 && Byte.TryParse(head[0], out opcode) ? FindBlock(opcode) : null;
                    if (kind == null || head.Length != 1 + kind.KeyBytes)
                    {
                        throw new SettingsException(fileName + ":" + (n + 1) + ": expected 'opcode [key bytes] : hex' of a known block");
                    }
                    byte[] record = fromHex(line.Substring(colon + 1).Trim());
                    if (record == null || record.Length != kind.Length)
                    {
                        throw new SettingsException(fileName + ":" + (n + 1) + ": the record of " + kind.Name + " is " + kind.Length + " bytes in hex");
                    }
                    byte[] item = head.Skip(1).Select(h => Byte.Parse(h, CultureInfo.InvariantCulture)).ToArray();
                    for (int i = 0; i < kind.KeyBytes; i++)
                    {
                        record[i] = item[i];
                    }
                    m_Blocks[prefix + key(kind, item)] = record;
                }
                Log.Write("memory: " + m_Blocks.Count + " block(s) read from " + fileName);
            }
        }

        private void saveMemory()
        {
            if (m_MemoryFile == null) return;
            List<string> lines = new List<string> { "# PanelStandIn memory: opcode [key bytes] : record in hex" };
            foreach (KeyValuePair<string, byte[]> kv in m_Blocks.OrderBy(kv => kv.Key, StringComparer.Ordinal))
            {
                lines.Add(kv.Key + " : " + BitConverter.ToString(kv.Value).Replace("-", ""));
            }
            try
            {
                File.WriteAllLines(m_MemoryFile, lines);
            }
            catch (Exception e)
            {
                Log.Write("memory: cannot save " + m_MemoryFile + ": " + e.Message);
            }
        }

        private static byte[] fromHex(string hex)
        {
            if (hex.Length % 2 != 0) return null;
            byte[] b = new byte[hex.Length / 2];
            for (int i = 0; i < b.Length; i++)
            {
                if (!Byte.TryParse(hex.Substring(2 * i, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, out b[i])) return null;
            }
            return b;
        }

        /// <summary>
        /// The record of a block for the item named by the request's parameters, at the address
        /// module; when never written, what the installed modules give (PanelModules) or blank.
        /// </summary>
        public byte[] ReadBlock(BlockKind kind, byte[] parameters, byte module)
        {
            lock (SyncRoot)
            {
                if (isEeprom(kind))
                {
                    byte[] page = new byte[kind.Length];
                    Array.Copy(parameters, page, kind.KeyBytes);
                    int size = kind.Length - kind.KeyBytes;
                    Array.Copy(eeprom(), pageNumber(kind, page) * size % EEPROM_SIZE, page, kind.KeyBytes, size);
                    return page;
                }
                byte[] stored;
                // A CE64's module info (its bitmaps) is written without the family: it reads as the modules give it.
                if ((kind.Opcode != O_MODULI || !OldProtocol) && kind.Opcode != O_MPE
                    && m_Blocks.TryGetValue(modulePrefix(kind.Opcode, module) + key(kind, parameters), out stored))
                {
                    return (byte[])stored.Clone();
                }
                byte[] header = channelOfOtherType(kind, parameters, module);
                if (header != null) return header;
                byte[] blank = moduleRecord(kind, parameters, module);
                if (blank != null) return blank;
                blank = new byte[kind.Length];
                // The panel's record (CENTRALE) starts with its model, the one told when a session opens.
                if (kind.Opcode == 122) blank[0] = Model;
                // Area 1's record (O_AREA_STRUCT, AREA_B) reads defined: 003 never deletes area 1, so a panel always has it.
                if ((kind.Opcode == O_AREA_STRUCT || kind.Opcode == 116) && parameters[0] == 0) blank[17] = 1;
                // The line names (O_NOMI_SHORT, table 0): eight of 16 characters from line group * 8 + 1.
                if (kind.Opcode == 11 && parameters[0] == 0)
                {
                    foreach (Line line in Lines.Where(l => l.Number > parameters[1] * 8 && l.Number <= parameters[1] * 8 + 8 && l.Name != null))
                    {
                        byte[] name = Encoding.ASCII.GetBytes(line.Name);
                        Array.Copy(name, 0, blank, 2 + (line.Number - 1 - parameters[1] * 8) * 16, Math.Min(16, name.Length));
                    }
                }
                for (int i = 0; i < kind.KeyBytes && i < blank.Length; i++)
                {
                    blank[i] = parameters[i];
                }
                // The names of table 0 (O_NOMI, as CCentrale.LeggiNomi reads them): the lines', 16 characters each after the table.
                if (kind.Opcode == O_NOMI && parameters[0] == 0)
                {
                    foreach (Line line in Lines.Where(l => l.Number <= 64 && l.Name != null))
                    {
                        byte[] name = Encoding.ASCII.GetBytes(line.Name);
                        Array.Copy(name, 0, blank, 1 + (line.Number - 1) * 16, Math.Min(16, name.Length));
                    }
                }
                return blank;
            }
        }

        /// <summary>Keeps a written record, for the item its first bytes name, at the address module.</summary>
        public void WriteBlock(BlockKind kind, byte[] record, byte module)
        {
            lock (SyncRoot)
            {
                if (isEeprom(kind))
                {
                    int size = kind.Length - kind.KeyBytes;
                    Array.Copy(record, kind.KeyBytes, eeprom(), pageNumber(kind, record) * size % EEPROM_SIZE, size);
                    readEeprom();
                }
                else
                {
                    dropOtherChannelTypes(kind, record, module);
                    m_Blocks[modulePrefix(kind.Opcode, module) + recordKey(kind, record)] = (byte[])record.Clone();
                    m_Eeprom = null;
                }
                m_ConfigurationWritten = true;
                Info = 0;
                saveMemory();
            }
        }

        private bool m_ConfigurationWritten;

        /// <summary>
        /// The EEPROM that a backup reads and a restore writes, a page at a time: O_EEPROM, 32 pages
        /// of 1024 bytes, or O_EEPROM_B, 512 of 64 (each page named by its key bytes); 32 KiB in
        /// both. It holds the configuration itself, so a restored page changes what the blocks
        /// read. Nothing in the driver or the program tells where a block lies in it: here the
        /// blocks lie one after the other in key order, each as its opcode then its record, and an
        /// opcode of no block (0) ends them. Laid anew from the blocks after a block is written.
        /// </summary>
        private byte[] m_Eeprom;
        public const int EEPROM_SIZE = 32768;

        private static bool isEeprom(BlockKind kind)
        {
            return kind.Opcode == 20 || kind.Opcode == 135;
        }

        private static int pageNumber(BlockKind kind, byte[] keyBytes)
        {
            return kind.KeyBytes == 1 ? keyBytes[0] : keyBytes[0] | keyBytes[1] << 8;
        }

        private byte[] eeprom()
        {
            if (m_Eeprom != null) return m_Eeprom;
            m_Eeprom = new byte[EEPROM_SIZE];
            int p = 0;
            foreach (KeyValuePair<string, byte[]> kv in m_Blocks.Where(kv => !kv.Key.StartsWith("W")).OrderBy(kv => kv.Key, StringComparer.Ordinal))
            {
                BlockKind kind = FindBlock(Byte.Parse(kv.Key.Split(' ')[0], CultureInfo.InvariantCulture));
                if (isEeprom(kind)) continue;
                if (p + 1 + kv.Value.Length >= EEPROM_SIZE)
                {
                    Log.Write("memory: the EEPROM is full, " + kv.Key + " and the blocks after it are left out");
                    break;
                }
                m_Eeprom[p++] = kind.Opcode;
                Array.Copy(kv.Value, 0, m_Eeprom, p, kv.Value.Length);
                p += kv.Value.Length;
            }
            Log.Write("memory: " + p + " of " + EEPROM_SIZE + " EEPROM bytes hold " + m_Blocks.Count + " block(s)");
            return m_Eeprom;
        }

        /// <summary>The panel's blocks as the EEPROM holds them now (the modules keep theirs).</summary>
        private void readEeprom()
        {
            foreach (string panelKey in m_Blocks.Keys.Where(k => !k.StartsWith("W")).ToList()) m_Blocks.Remove(panelKey);
            int p = 0;
            BlockKind kind;
            while (p < EEPROM_SIZE && (kind = FindBlock(m_Eeprom[p])) != null && !isEeprom(kind) && p + 1 + kind.Length <= EEPROM_SIZE)
            {
                byte[] record = new byte[kind.Length];
                Array.Copy(m_Eeprom, p + 1, record, 0, kind.Length);
                m_Blocks[recordKey(kind, record)] = record;
                p += 1 + kind.Length;
            }
        }

        /// <summary>The end of a send (O_END_INVIO): logged once for all the blocks written since the last one; the CRC is ready.</summary>
        public void EndOfWrite()
        {
            lock (SyncRoot)
            {
                if (m_ConfigurationWritten)
                {
                    AddEvent(PanelEvent.SYSTEM_AREA, PanelEvent.EV_CONFIGURATION_WRITTEN, 0, 0);
                    m_ConfigurationWritten = false;
                }
                Info = O_CRC_REQ;
            }
        }

        /// <summary>
        /// The sections of O_CRC_REQ_B (the new protocol's blocks), two bytes each, as 003 reads them
        /// (SM_Scarico.VerificaCRCNP): 0 areas and users, 2 partitions, 3 lines, 5 outputs, 10
        /// keypads and their super keys, 19 tags, 20 actions, 21 holidays, 23 short names.
        /// </summary>
        private static readonly byte[][] CrcSectionsB =
        {
            new byte[] { 116, 121 }, null, new byte[] { 120 }, new byte[] { 117 }, null, new byte[] { 118 },
            null, null, null, null, new byte[] { 124, 125 }, null, null, null, null, null, null, null, null,
            new byte[] { 137 }, new byte[] { 139 }, new byte[] { 8 }, null, new byte[] { 11 },
        };

        /// <summary>
        /// The pairs of O_CRC_REQ (the old protocol's blocks), as 003 reads them (modCE64.VerificaCRC,
        /// Costanti CRC_*): the opcode and the first and last item (first key byte) of pair k's
        /// records; null for a pair 003 reads nothing from.
        /// </summary>
        private static int[] crcPair(int k)
        {
            if (k < 8) return new[] { O_AREA_STRUCT, k, k };
            if (k >= 12 && k < 17) return new[] { O_USER_STRUCT, 16 * (k - 12), 16 * (k - 12) + 15 };
            if (k >= 17 && k < 25) return new[] { 27, k - 17, k - 17 };
            if (k >= 43 && k < 47) return new[] { 16, 16 * (k - 43), 16 * (k - 43) + 15 };
            int[] names = { 0, 1, -1, -1, 2, -1, 6, 3, -1, 4, 5 };
            if (k >= 27 && k < 38 && names[k - 27] >= 0) return new[] { O_NOMI, names[k - 27], names[k - 27] };
            switch (k)
            {
                case 8: return new[] { O_LINEA_STRUCT, 0, 255 };
                case 9: return new[] { O_USCITA_STRUCT, 0, 19 };
                case 10: return new[] { O_USCITA_STRUCT, 20, 39 };
                case 11: return new[] { O_PART_STRUCT, 0, 255 };
                case 25: return new[] { 8, 0, 255 };
                case 26: return new[] { O_KEYB_STRUCT, 0, 255 };
                case 39: return new[] { O_MODULI, 0, 255 };
                case 40: return new[] { O_MOD_IN_OUT, 0, 255 };
                case 47: return new[] { 17, 0, 3 };
                case 48: return new[] { 17, 4, 7 };
                case 49: return new[] { 17, 8, 19 };
                case 50: return new[] { 17, 20, 31 };
                case 51: return new[] { 31, 0, 255 };
                case 52: return new[] { 112, 0, 255 };
            }
            return null;
        }

        /// <summary>
        /// O_CRC_REQ: two bytes for each pair of crcPair: the CRC-16 (CCITT) of its records in key
        /// order, 0 for a pair never written. O_CRC_REQ_B: the
        /// same for each section of CrcSectionsB, with what the installed modules add to it; at
        /// an external module's address, section 0 for all of that module's blocks.
        /// </summary>
        public byte[] Crc(int length, byte module = PANEL_ADDRESS)
        {
            lock (SyncRoot)
            {
                byte[] crc = new byte[length];
                string w = modulePrefix(O_CRC_REQ_B, module);
                for (int k = 0; 2 * k + 1 < length; k++)
                {
                    int[] pair = length == L_CRC_REQ ? crcPair(k) : null;
                    byte[] opcodes = length == L_CRC_REQ_B ? (k < CrcSectionsB.Length ? CrcSectionsB[k] : null) ?? new byte[0] : pair == null ? new byte[0] : new[] { (byte)pair[0] };
                    string[] prefixes = opcodes.Select(o => o.ToString(CultureInfo.InvariantCulture)).ToArray();
                    ushort c = 0xFFFF;
                    bool any = false;
                    IEnumerable<byte[]> records = m_Blocks.Where(kv => w.Length > 0 ? k == 0 && kv.Key.StartsWith(w) : prefixes.Any(prefix => kv.Key == prefix || kv.Key.StartsWith(prefix + " "))
                        && (pair == null || inPair(kv.Key, pair)))
                        .OrderBy(kv => kv.Key, StringComparer.Ordinal).Select(kv => kv.Value);
                    // A CE64's input modules (pair 40) have records whether installed or not, as a panel's
                    // do: 003 reads them, and with them defines the board's lines, before the lines. The
                    // module info (pair 39), which 003 reads only when the pair differs, has the installed
                    // modules' families.
                    byte[] modules = w.Length == 0 && length == L_CRC_REQ_B ? moduleSection(k)
                        : pair != null && pair[0] == O_MOD_IN_OUT ? moduleRecord(FindBlock(O_MODULI), new[] { PanelModule.INPUTS }, PANEL_ADDRESS)
                        : pair != null && pair[0] == O_MODULI && Modules.Count > 0 ? Modules.Select(m => m.Family).Distinct()
                            .SelectMany(f => moduleRecord(FindBlock(O_MODULI), new[] { f }, PANEL_ADDRESS)).ToArray() : null;
                    foreach (byte[] record in modules == null ? records : records.Concat(new[] { modules }))
                    {
                        any = true;
                        foreach (byte b in record)
                        {
                            c ^= (ushort)(b << 8);
                            for (int i = 0; i < 8; i++) c = (ushort)((c & 0x8000) != 0 ? (c << 1) ^ 0x1021 : c << 1);
                        }
                    }
                    if (!any) c = 0;
                    crc[2 * k] = (byte)(c >> 8);
                    crc[2 * k + 1] = (byte)c;
                }
                Info = O_CRC_REQ;
                return crc;
            }
        }

        private static bool inPair(string key, int[] pair)
        {
            string[] k = key.Split(' ');
            int item = k.Length > 1 ? int.Parse(k[1], CultureInfo.InvariantCulture) : 0;
            return item >= pair[1] && item <= pair[2];
        }

        /// <summary>O_SW_VERSION (2 bytes: major, minor) or O_SW_VERSION_B (8 bytes: major, minor, model, zeros).</summary>
        public byte[] Version(int length)
        {
            byte[] v = new byte[length];
            if (length > 0) v[0] = FirmwareMajor;
            if (length > 1) v[1] = FirmwareMinor;
            if (length > 2) v[2] = Model;
            Info = O_CRC_REQ;
            return v;
        }
        #endregion

        #region Lines and outputs
        /// <summary>
        /// O_COM_LIN_ALL, 32 bytes: four bitmaps of 64 lines (bit n of byte n / 8 is line n + 1):
        /// excluded, in test, installed, open. The first two are the settings the driver writes;
        /// the other two are read from the lines.
        /// </summary>
        public byte[] LineStatus()
        {
            lock (SyncRoot)
            {
                byte[] s = new byte[L_COM_LIN_ALL];
                Array.Copy(m_LineSettings, s, 16);
                foreach (Line line in Lines.Where(l => l.Number <= MAX_LINES))
                {
                    setBit(s, 16, line.Number - 1);
                    if (line.Open) setBit(s, 24, line.Number - 1);
                }
                return s;
            }
        }

        /// <summary>Takes the excluded and in-test bitmaps of a written O_COM_LIN_ALL; the rest is the lines' own.</summary>
        public void SetLineStatus(byte[] record)
        {
            lock (SyncRoot)
            {
                Array.Copy(record, m_LineSettings, 16);
                OnChanged(new PanelChangedEventArgs("line exclusions set", null));
            }
        }

        public bool IsLineExcluded(Line line)
        {
            return line.Number <= MAX_LINES && getBit(m_LineSettings, 0, line.Number - 1);
        }

        public bool IsLineInTest(Line line)
        {
            return line.Number <= MAX_LINES && getBit(m_LineSettings, 8, line.Number - 1);
        }

        /// <summary>
        /// O_COM_USC_ALL, 40 bytes: one byte an output, 1 to switch it on, 0 off; outputs past the
        /// panel's count are left alone. The user is the session's, for the event log.
        /// </summary>
        public void SetOutputs(byte[] record, PanelUser user)
        {
            lock (SyncRoot)
            {
                List<string> changed = new List<string>();
                for (int i = 0; i < Outputs.Count && i < record.Length; i++)
                {
                    bool on = record[i] != 0;
                    if (Outputs[i].Active != on)
                    {
                        Outputs[i].Active = on;
                        changed.Add(Outputs[i].Id + (on ? " on" : " off"));
                        AddEvent(PanelEvent.SYSTEM_AREA, PanelEvent.EV_OUTPUT_CHANGED, (byte)i, (byte)(on ? 1 : 0));
                        m_Events[m_Events.Count - 1].Extra = (byte)Users.IndexOf(user);
                    }
                }
                if (changed.Count > 0)
                {
                    OnChanged(new PanelChangedEventArgs("output " + String.Join(", ", changed), null));
                }
            }
        }

        private static void setBit(byte[] b, int offset, int n)
        {
            b[offset + n / 8] |= (byte)(1 << (n % 8));
        }

        private static bool getBit(byte[] b, int offset, int n)
        {
            return (b[offset + n / 8] & (1 << (n % 8))) != 0;
        }

        /// <summary>
        /// The area command of O_COM_AREA: the area (0 is the first), then 0 to disarm, 1 to arm
        /// all its partitions, 2 to arm those of the code only. The code is the session's user.
        /// </summary>
        public PanelResult AreaCommand(PanelUser user, byte area, byte command)
        {
            if (user == null) return new PanelResult(StatusCodes.NOT_ALLOWED, "No code");
            if (command > 2) return new PanelResult(StatusCodes.BAD_REQUEST, "No area command " + command);
            return Arm(user, area + 1, command == 1 || (command == 0 && MayArmTotal(user)), command != 0);
        }
        #endregion

        #region Monitor
        /// <summary>
        /// What the monitor shows, by the names CE64TComm reads: the areas (one byte each: 0
        /// unarmed, 33 armed, 36 partly armed, 35 in alarm), the lines and outputs as bitmaps of 16-bit words, the
        /// modules (none installed) and the panel's faults (none).
        /// </summary>
        public List<KeyValuePair<string, byte[]>> MonitorEntries()
        {
            lock (SyncRoot)
            {
                List<KeyValuePair<string, byte[]>> e = new List<KeyValuePair<string, byte[]>>();
                byte[] areas = new byte[MAX_AREAS];
                foreach (Area area in Areas.Where(a => a.Number >= 1 && a.Number <= MAX_AREAS))
                {
                    string s = AreaStatusText(area);
                    bool alarm = Lines.Any(l => FindPartition(l.PartitionId).AreaNumber == area.Number && IsLineInAlarm(l) && !IsLineExcluded(l));
                    areas[area.Number - 1] = (byte)(alarm ? 35 : s == "TOTAL ARMED" ? 33 : s == "PARTIAL ARMED" ? 36 : 0);
                }
                e.Add(entry("CentraleStatoAree", areas));
                e.Add(entry("CentraleAllarmeChiavi", new byte[1]));
                e.Add(entry("CentraleGuasti", new byte[1]));
                e.Add(entry("CentraleSovraccarico", new byte[1]));

                byte[] installed = new byte[MAX_LINES / 8], open = new byte[MAX_LINES / 8], alarmBits = new byte[MAX_LINES / 8];
                byte[] armed = new byte[MAX_LINES / 8], excluded = new byte[MAX_LINES / 8], test = new byte[MAX_LINES / 8];
                foreach (Line line in Lines.Where(l => l.Number <= MAX_LINES))
                {
                    int n = line.Number - 1;
                    setWordBit(installed, n);
                    if (line.Open) setWordBit(open, n);
                    if (IsLineArmed(line)) setWordBit(armed, n);
                    if (IsLineExcluded(line)) setWordBit(excluded, n);
                    if (IsLineInTest(line)) setWordBit(test, n);
                    if (!IsLineExcluded(line) && (IsLineInAlarm(line) || line.AlarmMemory)) setWordBit(alarmBits, n);
                }
                e.Add(entry("LineeInstallate", installed));
                e.Add(entry("LineeLineeAperte", open));
                e.Add(entry("LineeLineeInAllarme", alarmBits));
                e.Add(entry("LineeAllarmeAntiIntrusione", alarmBits));
                e.Add(entry("LineeInserite", armed));
                e.Add(entry("LineeEscluse", excluded));
                e.Add(entry("LineeTest", test));
                foreach (string none in new[] { "LineeTamper", "LineeTempoIngresso", "LineeTempoUscita", "LineeAllarmeAntirapina",
                                                "LineeAllarmeEmergenza", "LineeAllarmeMedico", "LineeAllarmeTecnologico" })
                {
                    e.Add(entry(none, new byte[MAX_LINES / 8]));
                }

                byte[] outInstalled = new byte[MAX_OUTPUTS / 8], outActive = new byte[MAX_OUTPUTS / 8];
                for (int i = 0; i < Outputs.Count && i < MAX_OUTPUTS; i++)
                {
                    setWordBit(outInstalled, i);
                    if (Outputs[i].Active) setWordBit(outActive, i);
                }
                e.Add(entry("UsciteInstallate", outInstalled));
                e.Add(entry("UsciteAttive", outActive));
                e.Add(entry("UsciteAttiveM", new byte[MAX_OUTPUTS / 8]));
                e.Add(entry("UsciteEscluse", new byte[MAX_OUTPUTS / 8]));
                e.Add(entry("UsciteManuali", new byte[MAX_OUTPUTS / 8]));

                foreach (string module in new[] { "Inseritori", "Linee", "Uscite", "Tastiere", "Ausiliari" })
                {
                    foreach (string what in new[] { "Anomalie", "BatteryLow", "Sovraccarico", "Installato", "Escluso", "Supervisione", "Tamper" })
                    {
                        e.Add(entry("Modulo" + module + what, new byte[4]));
                    }
                }
                return e;
            }
        }

        /// <summary>
        /// A line's or output's bit in a monitor bitmap, sent as 16-bit words high byte first, as
        /// 003's monitor pages read them: items 8 to 15 in the first byte, 0 to 7 in the second.
        /// </summary>
        private static void setWordBit(byte[] b, int n)
        {
            b[(n / 8) ^ 1] |= (byte)(1 << (n % 8));
        }

        private static KeyValuePair<string, byte[]> entry(string name, byte[] data)
        {
            return new KeyValuePair<string, byte[]>(name, data);
        }
        #endregion

        #region Event log
        public void AddEvent(byte area, byte code, byte item, byte partition)
        {
            lock (SyncRoot)
            {
                PanelEvent e = new PanelEvent { Time = DateTime.Now, Area = area, Code = code, Item = item, Partition = partition };
                m_Events.Add(e);
                Log.Write("event: " + e);
            }
        }

        public List<PanelEvent> Events()
        {
            lock (SyncRoot)
            {
                return m_Events.ToList();
            }
        }

        /// <summary>
        /// O_MEM_EV_100 for an area (0 the first; 15 the panel's own): the newest 100 events of that
        /// area and of the panel, newest first, 10 bytes each; the rest is 0xFF (no event).
        /// </summary>
        public byte[] EventPage(byte area)
        {
            lock (SyncRoot)
            {
                byte[] page = Enumerable.Repeat((byte)0xFF, L_MEM_EV_100).ToArray();
                int p = 0;
                for (int i = m_Events.Count - 1; i >= 0 && p + 10 <= page.Length; i--)
                {
                    PanelEvent e = m_Events[i];
                    if (e.Area != area && e.Area != PanelEvent.SYSTEM_AREA) continue;
                    Array.Copy(e.ToRecord(), 0, page, p, 10);
                    p += 10;
                }
                return page;
            }
        }

        /// <summary>
        /// O_MEM_EV for a group (0 the newest): the count of its events, then ten records, as 003's
        /// RiempiGrigliaEventiNP reads a group (see PanelEvent.ToRecordNP), newest first, each group
        /// going on from the last event of the one before. Ten records of 8 bytes leave 3 of the
        /// page's 83, so a group takes the next events only while each slot left still has its 8
        /// bytes (one event with type bytes a group); a slot left is empty: code 0 in area 254,
        /// which 003 does not show.
        /// </summary>
        public byte[] EventGroup(byte group)
        {
            lock (SyncRoot)
            {
                byte[] page = null;
                int next = m_Events.Count - 1;
                for (int g = 0; g <= group; g++)
                {
                    page = new byte[L_MEM_EV];
                    int count = 0, p = 1;
                    for (; next >= 0 && count < 10; next--, count++)
                    {
                        byte[] record = m_Events[next].ToRecordNP();
                        if (p + record.Length + (9 - count) * 8 > page.Length) break;
                        Array.Copy(record, 0, page, p, record.Length);
                        p += record.Length;
                    }
                    page[0] = (byte)count;
                    for (; count < 10; count++, p += 8) page[p + 5] = 254;
                }
                return page;
            }
        }

        private void logChange(object sender, PanelChangedEventArgs change)
        {
            ArmOperation op = change.Operation;
            if (op != null)
            {
                foreach (string id in op.ChangedPartitions)
                {
                    byte partition;
                    Byte.TryParse(id, out partition);
                    AddEvent((byte)(op.AreaNumber - 1), op.On ? PanelEvent.EV_ARMED : PanelEvent.EV_DISARMED, (byte)Users.IndexOf(op.User), partition);
                    m_Events[m_Events.Count - 1].Extra = (byte)(op.Total ? 1 : 0);
                }
            }
            foreach (Line line in Lines)
            {
                bool alarm = IsLineInAlarm(line) && !IsLineExcluded(line);
                bool was;
                m_LineAlarms.TryGetValue(line.Number, out was);
                if (alarm != was)
                {
                    m_LineAlarms[line.Number] = alarm;
                    Partition partition = FindPartition(line.PartitionId);
                    byte p;
                    Byte.TryParse(line.PartitionId, out p);
                    AddEvent((byte)(partition.AreaNumber - 1), alarm ? PanelEvent.EV_LINE_ALARM : PanelEvent.EV_LINE_RESTORED, (byte)(line.Number - 1), p);
                }
            }
            foreach (Keypad k in m_Keypads.Values)
            {
                showStatus(k);
            }
        }

        private readonly Dictionary<int, bool> m_LineAlarms = new Dictionary<int, bool>();
        #endregion

        #region Keypad
        public Keypad FindKeypad(byte address)
        {
            lock (SyncRoot)
            {
                Keypad k;
                if (!m_Keypads.TryGetValue(address, out k))
                {
                    k = new Keypad { Address = address };
                    m_Keypads.Add(address, k);
                    showStatus(k);
                }
                return k;
            }
        }

        /// <summary>
        /// O_STATO_KEYB: LED, function LED, sound, the two cursor positions, then the two lines of
        /// 16 characters (0 for an empty cell).
        /// </summary>
        public byte[] KeypadStatus(byte address)
        {
            lock (SyncRoot)
            {
                Keypad k = FindKeypad(address);
                byte[] s = new byte[L_STATO_KEYB];
                s[0] = k.Led;
                s[1] = k.LedFunction;
                s[2] = k.Sound;
                s[3] = (byte)k.Line1.TrimEnd().Length;
                s[4] = (byte)k.Line2.TrimEnd().Length;
                putLine(s, 5, k.Line1);
                putLine(s, 5 + Keypad.WIDTH, k.Line2);
                k.Sound = 0;
                return s;
            }
        }

        private static void putLine(byte[] s, int offset, string text)
        {
            for (int i = 0; i < Keypad.WIDTH; i++)
            {
                s[offset + i] = i < text.Length && text[i] != ' ' ? (byte)text[i] : (byte)0;
            }
        }

        /// <summary>
        /// Keys pressed on the remote keypad (O_KEY_PRESSED: the keypad, then up to four keys, 0 for
        /// none). Digits make up a code, shown as stars; Enter with a panel code arms the first area
        /// when it is unarmed, else disarms it; Clear drops what was typed. The display and the LEDs
        /// follow; the sound is 1 for a code taken, 2 for a wrong one.
        /// </summary>
        public void PressKeys(byte address, byte[] keys)
        {
            lock (SyncRoot)
            {
                Keypad k = FindKeypad(address);
                foreach (byte key in keys)
                {
                    if (key == 0) continue;
                    if (key >= (byte)'0' && key <= (byte)'9')
                    {
                        if (k.Entry.Length < 8) k.Entry += (char)key;
                    }
                    else if (key == Keypad.KEY_CLEAR)
                    {
                        k.Entry = "";
                    }
                    else if (key == Keypad.KEY_ENTER)
                    {
                        PanelUser user = FindUser(k.Entry);
                        k.Entry = "";
                        if (user == null)
                        {
                            k.Sound = 2;
                            AddEvent(PanelEvent.SYSTEM_AREA, PanelEvent.EV_WRONG_CODE, address, 0);
                            showStatus(k);
                            k.Line2 = "WRONG CODE";
                            continue;
                        }
                        Area area = Areas.OrderBy(a => a.Number).First();
                        bool armed = Partitions.Any(p => p.AreaNumber == area.Number && p.Armed);
                        PanelResult r = Arm(user, area.Number, MayArmTotal(user), !armed);
                        k.Sound = (byte)(r.Ok ? 1 : 2);
                    }
                    showStatus(k);
                }
                Log.Write("keypad " + address + ": [" + k.Line1 + "] [" + k.Line2 + "] led " + k.Led);
            }
        }

        /// <summary>Line 1 tells how the first area stands; line 2 the code being typed.</summary>
        private void showStatus(Keypad k)
        {
            Area area = Areas.OrderBy(a => a.Number).FirstOrDefault();
            string status = area == null ? "NO AREA" : AreaStatusText(area);
            k.Line1 = fit((area == null ? "" : "A" + area.Number + " ") + status);
            k.Line2 = fit(k.Entry.Length > 0 ? "CODE " + new string('*', k.Entry.Length) : "ENTER CODE");
            bool anyArmed = Partitions.Any(p => p.Armed);
            bool anyAlarm = Lines.Any(l => IsLineInAlarm(l) && !IsLineExcluded(l));
            k.Led = (byte)(Keypad.LED_MAINS | (anyArmed ? Keypad.LED_ARMED : 0) | (anyAlarm ? Keypad.LED_ALARM : 0));
            k.LedFunction = (byte)(k.Entry.Length > 0 ? 1 : 0);
        }

        private static string fit(string text)
        {
            return text.Length > Keypad.WIDTH ? text.Substring(0, Keypad.WIDTH) : text;
        }
        #endregion
    }
}
