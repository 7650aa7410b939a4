// The alarm panel's stand-in: the settings of its memory, model and serial port.

using System.Collections.Generic;

namespace PanelStandIn
{
    /// <summary>The settings of the panel's memory, model and serial port (see PanelMemory, SerialLink).</summary>
    public partial class PanelSettings
    {
        public const string MemoryUsage =
@"  --memory FILE         the panel's memory: read at start when it exists, written after every
                        block the driver writes; without it the memory starts blank
  --model N             the panel's model told to the driver (003's PanelModel; default 0, CE64T)
  --firmware M.N        the firmware version read by the driver (default 1.0)
  --serial DEVICE       also serve the driver on this serial device (such as one end of a
                        socat pty pair), at --serial-baud (default 9600)";

        static partial void RegisterKeys(ISet<string> keys, ISet<string> repeatableKeys)
        {
            keys.Add("memory");
            keys.Add("model");
            keys.Add("firmware");
            keys.Add("serial");
            keys.Add("serial-baud");
            keys.Add("module");
            repeatableKeys.Add("module");
        }

        public string MemoryFile { get { return Get("memory"); } }
        public int Model { get { return GetInt("model", 0, 0, 255); } }
        public string SerialDevice { get { return Get("serial"); } }
        public int SerialBaud { get { return GetInt("serial-baud", 9600, 50, 921600); } }

        public byte[] Firmware
        {
            get
            {
                string text = Get("firmware") ?? "1.0";
                string[] parts = text.Split('.');
                byte major, minor = 0;
                if (parts.Length > 2 || !byte.TryParse(parts[0], out major) || (parts.Length == 2 && !byte.TryParse(parts[1], out minor)))
                {
                    throw new SettingsException("firmware must be M.N, not '" + text + "'");
                }
                return new[] { major, minor };
            }
        }
    }

    public partial class PanelState
    {
        /// <summary>Takes the memory file, model and firmware of the settings.</summary>
        public void ApplyMemorySettings(PanelSettings settings)
        {
            Model = (byte)settings.Model;
            byte[] fw = settings.Firmware;
            FirmwareMajor = fw[0];
            FirmwareMinor = fw[1];
            LoadMemory(settings.MemoryFile);
            ApplyModuleSettings(settings);
        }
    }
}
