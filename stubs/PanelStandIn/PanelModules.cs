using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace PanelStandIn
{
    /// <summary>
    /// A module installed on the panel's bus, as 003 reads it (SM_Scarico, CCentrale): its family
    /// in the module info record (O_MODULI, 12): 0 keypads, 2 input modules, 3 output modules, 10
    /// external modules; its address (0 to 3, the four addresses a module info record holds); for
    /// an external module its type (0, 1 or 4 a CT-BUS dialler, 2 a wireless receiver, 3 a LAN
    /// module); for an input or output module its terminals.
    /// </summary>
    public class PanelModule
    {
        public const byte KEYPADS = 0;
        public const byte INPUTS = 2;
        public const byte OUTPUTS = 3;
        public const byte EXTERNAL = 10;
        public const byte WIRELESS = 2;
        public const byte LAN = 3;

        public byte Family;
        public byte Address;
        public byte Type;
        public byte Terminals;
        /// <summary>1.2, as 003 shows it (high nibble the major): a LAN module below 1.2 is told to be updated.</summary>
        public byte Version = 0x12;
    }

    public partial class PanelSettings
    {
        /// <summary>--module KIND:ADDRESS[:TERMINALS], repeatable (see PanelState.ApplyModuleSettings).</summary>
        public IList<string> Modules { get { return GetAll("module"); } }
    }

    public partial class PanelState
    {
        /// <summary>003's INDIRIZZO_CENTRALE: the address of the panel itself.</summary>
        public const byte PANEL_ADDRESS = 30;
        public const byte O_MODULI = 12;
        public const byte O_MOD_IN_OUT = 13;
        public const byte O_LINEA_B = 117;
        public const byte O_USCITA_B = 118;
        public const byte O_KEYB_B = 124;
        public const byte O_MPE = 126;
        public const byte O_ML_NETWORK = 143;
        public const byte O_IFR_COMMON_CFG = 144;

        /// <summary>The board's own lines and outputs, which come before those of the modules (003's N_LINEE_ONBOARD, N_USCITE_ONBOARD).</summary>
        public const int BOARD_LINES = 8;
        public const int BOARD_OUTPUTS = 4;
        /// <summary>The module number 003 gives the board's outputs (NMAX_MODULI_OUTPUT).</summary>
        public const byte BOARD_OUTPUT_MODULE = 8;

        /// <summary>
        /// The blocks that 003 reads and writes at an external module's address (SM_Scarico's steps
        /// of DestModule 1, its CRC and names): at the address of an installed external module
        /// they are that module's own, kept apart from the panel's.
        /// </summary>
        private static readonly byte[] s_ModuleOpcodes = { 11, 119, 126, 127, 128, 129, 130, 131, 132, 133, 134, 140, 143, 144, 145, 146, 147, 148 };

        public readonly List<PanelModule> Modules = new List<PanelModule>();

        public void ApplyModuleSettings(PanelSettings settings)
        {
            foreach (string text in settings.Modules)
            {
                string[] f = text.Split(':');
                byte address, n = 8;
                string[] kinds = { "keypad", "input", "output", "lan", "dialler" };
                int kind = Array.IndexOf(kinds, f[0]);
                if (kind < 0 || f.Length > 3 || !Byte.TryParse(f[f.Length > 1 ? 1 : 0], NumberStyles.None, CultureInfo.InvariantCulture, out address)
                    || address > 3 || (f.Length == 3 && (kind > 2 || !Byte.TryParse(f[2], NumberStyles.None, CultureInfo.InvariantCulture, out n))))
                {
                    throw new SettingsException("module must be KIND:ADDRESS[:TERMINALS], KIND one of " + string.Join(", ", kinds) + ", ADDRESS 0 to 3, not '" + text + "'");
                }
                Modules.Add(new PanelModule
                {
                    Family = new[] { PanelModule.KEYPADS, PanelModule.INPUTS, PanelModule.OUTPUTS, PanelModule.EXTERNAL, PanelModule.EXTERNAL }[kind],
                    Address = address,
                    Type = (byte)(kind == 3 ? 3 : 0),
                    Terminals = (byte)(kind == 1 || kind == 2 ? n : 0),
                });
                Log.Write("module: " + text);
            }
            // A DEFENDER HYBRID (003's PanelModel 7 and 11) has its own wireless receiver at module address 0.
            if (Model == 7 || Model == 11) Modules.Add(new PanelModule { Family = PanelModule.EXTERNAL, Address = 0, Type = PanelModule.WIRELESS });
        }

        private PanelModule findModule(byte family, int address)
        {
            return Modules.FirstOrDefault(m => m.Family == family && m.Address == address);
        }

        /// <summary>
        /// The key of a written record, its first key bytes; an input or output module's (13) its
        /// kind (byte 4, as CCentrale.ScriviModuliIO writes it) and its address (byte 0, less 2),
        /// as a read asks for it: an input and an output module at one address are two records.
        /// </summary>
        private static string recordKey(BlockKind kind, byte[] record)
        {
            return kind.Opcode == O_MOD_IN_OUT ? key(kind, new[] { record[4], (byte)(record[0] - 2) }) : key(kind, record);
        }

        /// <summary>The key prefix of a block at a module's address: "W" and the address for an installed external module's own blocks, else none.</summary>
        private string modulePrefix(byte opcode, byte module)
        {
            return module != PANEL_ADDRESS && s_ModuleOpcodes.Contains(opcode) && findModule(PanelModule.EXTERNAL, module) != null ? "W" + module + " " : "";
        }

        /// <summary>
        /// The records that the installed modules give, where no block was written: the module info
        /// of a family (the family, then type and version at each of the four addresses, 255 for
        /// none), an input or output module (its address + 2, as CCentrale.ScriviModuliIO writes it,
        /// present, excluded, terminals, kind), a keypad (number, present), an external module (type,
        /// version), a LAN module's network settings, a hybrid's wireless receiver (its general
        /// configuration as CModuloWL.leggiCommonConf reads the panel's own: model 2, then as many
        /// sensors as the lines after the board's, which it reads neither as 16 nor as 40, 4
        /// outputs, 16 remotes), the board's outputs (module BOARD_OUTPUT_MODULE, terminals 1 to 4, as
        /// CCentrale.ImpostaUsciteOnBoard ties them; a CE64's O_USCITA_STRUCT starts alike), and
        /// the lines and outputs on the modules' terminals: after the board's, module
        /// by module in address order, as CCentrale.AssociaMorsetto ties them (index, defined, type,
        /// area, module, terminal). Null for any other.
        /// </summary>
        private byte[] moduleRecord(BlockKind kind, byte[] p, byte module)
        {
            byte[] r = new byte[kind.Length];
            switch (kind.Opcode)
            {
                case O_MODULI:
                    // A CE64's is a bitmap, a bit a module at its address, as CCentrale.LeggiInfoModuli reads it.
                    if (OldProtocol)
                    {
                        foreach (PanelModule m in Modules.Where(m => m.Family == p[0])) r[m.Address / 8] |= (byte)(1 << (m.Address % 8));
                        return r;
                    }
                    r[0] = p[0];
                    for (int a = 0; 2 * a + 2 < r.Length; a++)
                    {
                        PanelModule m = findModule(p[0], a);
                        r[2 * a + 1] = m == null ? (byte)255 : m.Type;
                        r[2 * a + 2] = m == null ? (byte)255 : m.Version;
                    }
                    return r;
                case O_MOD_IN_OUT:
                    PanelModule io = findModule((byte)(PanelModule.INPUTS + p[0]), p[1]);
                    r[0] = (byte)(p[1] + 2);
                    r[1] = (byte)(io == null ? 0 : 1);
                    r[3] = io == null ? (byte)0 : io.Terminals;
                    r[4] = p[0];
                    return r;
                case O_KEYB_B:
                    if (findModule(PanelModule.KEYPADS, p[0]) == null) return null;
                    r[0] = p[0];
                    r[1] = 1;
                    return r;
                case O_MPE:
                    PanelModule w = findModule(PanelModule.EXTERNAL, module);
                    return w == null ? new byte[] { 255, 0 } : new[] { w.Type, w.Version };
                case O_ML_NETWORK:
                    // A LAN module's network settings as CModuloLAN starts them: DHCP on, port 50080 (low byte first).
                    PanelModule lan = findModule(PanelModule.EXTERNAL, module);
                    if (lan == null || lan.Type != PanelModule.LAN) return null;
                    r[0] = module;
                    r[1] = 1;
                    r[19] = 50080 & 0xFF;
                    r[20] = 50080 >> 8;
                    return r;
                case O_IFR_COMMON_CFG:
                    PanelModule wl = findModule(PanelModule.EXTERNAL, module);
                    if (wl == null || wl.Type != PanelModule.WIRELESS) return null;
                    r[1] = 2;
                    r[2] = MAX_LINES - BOARD_LINES;
                    r[3] = 4;
                    r[4] = 16;
                    return r;
                case O_USCITA_STRUCT:
                case O_LINEA_B:
                case O_USCITA_B:
                    bool lines = kind.Opcode == O_LINEA_B;
                    int n = p[0] - (lines ? BOARD_LINES : BOARD_OUTPUTS);
                    if (!lines && n < 0)
                    {
                        r[0] = p[0];
                        r[1] = 1;
                        r[3] = BOARD_OUTPUT_MODULE;
                        r[4] = (byte)(p[0] + 1);
                        return r;
                    }
                    if (kind.Opcode == O_USCITA_STRUCT) return null;
                    foreach (PanelModule m in Modules.Where(m => m.Family == (lines ? PanelModule.INPUTS : PanelModule.OUTPUTS)).OrderBy(m => m.Address))
                    {
                        if (n >= 0 && n < m.Terminals)
                        {
                            r[0] = p[0];
                            r[1] = 1;
                            r[lines ? 4 : 3] = m.Address;
                            r[lines ? 5 : 4] = (byte)(n + 1);
                            return r;
                        }
                        n -= m.Terminals;
                    }
                    return null;
            }
            return null;
        }

        /// <summary>
        /// What the modules add to a section of O_CRC_REQ_B (two bytes each, as 003's VerificaCRCNP
        /// reads them): 9 and 10 the keypads, 13 and 14 the input modules, 15 and 16 the output
        /// modules, their module info record (the one written, else the installed modules') and the
        /// input or output module records written.
        /// </summary>
        private byte[] moduleSection(int section)
        {
            int family = section == 9 || section == 10 ? PanelModule.KEYPADS : section >= 13 && section <= 16 ? (section + 1) / 2 - 5 : -1;
            if (family < 0) return null;
            byte[] info;
            if (!m_Blocks.TryGetValue(key(FindBlock(O_MODULI), new[] { (byte)family }), out info) && Modules.Any(m => m.Family == family))
            {
                info = moduleRecord(FindBlock(O_MODULI), new[] { (byte)family }, PANEL_ADDRESS);
            }
            byte[] written = m_Blocks.Where(kv => kv.Key.StartsWith(O_MOD_IN_OUT + " " + (family - PanelModule.INPUTS) + " "))
                .OrderBy(kv => kv.Key, StringComparer.Ordinal).SelectMany(kv => kv.Value).ToArray();
            return info == null && written.Length == 0 ? null : (info ?? new byte[0]).Concat(written).ToArray();
        }

        /// <summary>
        /// A dialler channel's records by its type, as 003's CCentrale.AggiornaCanaleDaCentraleNP
        /// reads them: 128 voice, 129 AD (the first of its two), 131 SMS, 132 remote control; each
        /// starts with the channel's index, type, area and present.
        /// </summary>
        private static readonly byte[] s_ChannelOpcodes = { 128, 129, 131, 132 };

        /// <summary>A channel is of one type at a time: its record of one type written, those of the other types go.</summary>
        private void dropOtherChannelTypes(BlockKind kind, byte[] record, byte module)
        {
            if (!s_ChannelOpcodes.Contains(kind.Opcode)) return;
            foreach (byte o in s_ChannelOpcodes.Where(o => o != kind.Opcode)) m_Blocks.Remove(modulePrefix(o, module) + o + " " + record[0]);
        }

        /// <summary>
        /// A channel's record of a type it is not of (003 asks the AD record of a channel it reads
        /// anew): blank but for the header of the record of its own type, which tells that type;
        /// null when none was written.
        /// </summary>
        private byte[] channelOfOtherType(BlockKind kind, byte[] p, byte module)
        {
            if (!s_ChannelOpcodes.Contains(kind.Opcode)) return null;
            byte[] own = null;
            foreach (byte o in s_ChannelOpcodes.Where(o => o != kind.Opcode))
            {
                if (m_Blocks.TryGetValue(modulePrefix(o, module) + o + " " + p[0], out own)) break;
            }
            if (own == null) return null;
            byte[] r = new byte[kind.Length];
            Array.Copy(own, r, 4);
            return r;
        }
    }
}
