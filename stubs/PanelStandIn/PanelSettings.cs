using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;

namespace PanelStandIn
{
    public class SettingsException : Exception
    {
        public SettingsException(string message) : base(message) { }
    }

    /// <summary>
    /// The stand-in's settings: given on the command line as --key value, or in a file named by
    /// --config with one "key = value" a line ('#' starts a comment). The file is read first, then the
    /// command line; a key given once keeps its last value, a repeatable key (code, partition, line)
    /// collects every value.
    ///
    /// Other parts of the stand-in add keys of their own in their own file, by implementing the
    /// partial method RegisterKeys and reading them with Get / GetAll.
    /// </summary>
    public partial class PanelSettings
    {
        private static readonly string[] s_Keys =
        {
            "address", "auth-port", "command-port", "config-port", "monitor-port",
            "code", "partition", "line", "outputs", "config", "help",
        };

        private static readonly string[] s_RepeatableKeys = { "code", "partition", "line" };

        static partial void RegisterKeys(ISet<string> keys, ISet<string> repeatableKeys);

        private readonly List<KeyValuePair<string, string>> m_Values = new List<KeyValuePair<string, string>>();

        public static string Usage
        {
            get
            {
                return
@"PanelStandIn: a stand-in for the alarm panel, on a loopback address only.
  --address A           the loopback address to listen on (default 127.0.0.1)
  --auth-port N         the authentication port (default 50000; 0 lets the system choose)
  --command-port N      the command port (default: auth port + 1; 0 lets the system choose)
  --config-port N       the configuration port (default: auth port + 2; 0 lets the system choose)
  --monitor-port N      the monitor port (default: auth port + 3; 0 lets the system choose)
  --code CODE[:P,P..]   a panel code and the partitions it may arm and disarm (default: all);
                        repeatable; default 000000 with all partitions
  --partition ID[:AREA] a partition and its area (default area 1); repeatable; default 1 and 2
  --line NAME[:PART]    a line and its partition (default the first); repeatable;
                        default four lines per partition, named Line 1, Line 2, ...
  --outputs N           the number of outputs (default 4)
  --config FILE         read settings from FILE, one 'key = value' a line
The ready line on standard output gives the ports in use. Console commands on standard input:
  status, open LINE, close LINE, quit";
            }
        }

        public static PanelSettings Parse(string[] args)
        {
            HashSet<string> keys = new HashSet<string>(s_Keys);
            HashSet<string> repeatable = new HashSet<string>(s_RepeatableKeys);
            RegisterKeys(keys, repeatable);

            PanelSettings settings = new PanelSettings();
            List<KeyValuePair<string, string>> fromArgs = new List<KeyValuePair<string, string>>();
            for (int i = 0; i < args.Length; i++)
            {
                string arg = args[i];
                if (!arg.StartsWith("--"))
                {
                    throw new SettingsException("Unexpected argument '" + arg + "'");
                }
                string key = arg.Substring(2);
                string value;
                int eq = key.IndexOf('=');
                if (eq >= 0)
                {
                    value = key.Substring(eq + 1);
                    key = key.Substring(0, eq);
                }
                else if (key == "help")
                {
                    value = "1";
                }
                else
                {
                    if (i + 1 >= args.Length)
                    {
                        throw new SettingsException("--" + key + " needs a value");
                    }
                    value = args[++i];
                }
                checkKey(keys, key);
                fromArgs.Add(new KeyValuePair<string, string>(key, value));
            }

            foreach (KeyValuePair<string, string> kv in fromArgs)
            {
                if (kv.Key == "config")
                {
                    settings.readFile(kv.Value, keys);
                }
            }
            settings.m_Values.AddRange(fromArgs);

            foreach (string key in keys)
            {
                if (!repeatable.Contains(key))
                {
                    // Keep only the last value of a key given once.
                    string last = settings.Get(key);
                    if (last != null)
                    {
                        settings.m_Values.RemoveAll(kv => kv.Key == key);
                        settings.m_Values.Add(new KeyValuePair<string, string>(key, last));
                    }
                }
            }

            settings.validate();
            return settings;
        }

        private static void checkKey(ISet<string> keys, string key)
        {
            if (!keys.Contains(key))
            {
                throw new SettingsException("Unknown setting '" + key + "'");
            }
        }

        private void readFile(string fileName, ISet<string> keys)
        {
            string[] lines;
            try
            {
                lines = File.ReadAllLines(fileName);
            }
            catch (Exception e)
            {
                throw new SettingsException("Cannot read " + fileName + ": " + e.Message);
            }
            for (int n = 0; n < lines.Length; n++)
            {
                string line = lines[n];
                int hash = line.IndexOf('#');
                if (hash >= 0) line = line.Substring(0, hash);
                line = line.Trim();
                if (line.Length == 0) continue;
                int eq = line.IndexOf('=');
                if (eq <= 0)
                {
                    throw new SettingsException(fileName + ":" + (n + 1) + ": expected 'key = value'");
                }
                string key = line.Substring(0, eq).Trim();
                string value = line.Substring(eq + 1).Trim();
                checkKey(keys, key);
                if (key == "config")
                {
                    throw new SettingsException(fileName + ":" + (n + 1) + ": a settings file cannot name another");
                }
                m_Values.Add(new KeyValuePair<string, string>(key, value));
            }
        }

        private void validate()
        {
            IPAddress address;
            if (!IPAddress.TryParse(Address, out address) || !IPAddress.IsLoopback(address))
            {
                throw new SettingsException("The address must be a loopback address, not '" + Address + "'");
            }
            // Parsed here so that a wrong number is told at start; two services cannot share a port.
            int[] ports = { AuthPort, CommandPort, ConfigPort, MonitorPort };
            for (int i = 0; i < ports.Length; i++)
            {
                for (int j = i + 1; j < ports.Length; j++)
                {
                    if (ports[i] != 0 && ports[i] == ports[j])
                    {
                        throw new SettingsException("Two services on port " + ports[i]);
                    }
                }
            }
            if (Outputs < 0)
            {
                throw new SettingsException("outputs must not be negative");
            }
        }

        /// <summary>The last value of a key, or null.</summary>
        public string Get(string key)
        {
            string value = null;
            foreach (KeyValuePair<string, string> kv in m_Values)
            {
                if (kv.Key == key) value = kv.Value;
            }
            return value;
        }

        /// <summary>Every value of a key, in the order given.</summary>
        public IList<string> GetAll(string key)
        {
            List<string> values = new List<string>();
            foreach (KeyValuePair<string, string> kv in m_Values)
            {
                if (kv.Key == key) values.Add(kv.Value);
            }
            return values;
        }

        public int GetInt(string key, int defaultValue, int min, int max)
        {
            string text = Get(key);
            if (text == null)
            {
                return defaultValue;
            }
            int value;
            if (!Int32.TryParse(text, NumberStyles.Integer, CultureInfo.InvariantCulture, out value) || value < min || value > max)
            {
                throw new SettingsException(key + " must be a whole number from " + min + " to " + max + ", not '" + text + "'");
            }
            return value;
        }

        public bool ShowHelp { get { return Get("help") != null; } }

        public string Address { get { return Get("address") ?? "127.0.0.1"; } }

        public int AuthPort { get { return GetInt("auth-port", 50000, 0, 65535); } }

        // The defaults follow ControlPanelSession's: the other ports come after the authentication
        // port. With the authentication port left to the system, so are they.
        public int CommandPort { get { return GetInt("command-port", AuthPort == 0 ? 0 : AuthPort + 1, 0, 65535); } }
        public int ConfigPort { get { return GetInt("config-port", AuthPort == 0 ? 0 : AuthPort + 2, 0, 65535); } }
        public int MonitorPort { get { return GetInt("monitor-port", AuthPort == 0 ? 0 : AuthPort + 3, 0, 65535); } }

        public IList<string> Codes { get { return GetAll("code"); } }
        public IList<string> Partitions { get { return GetAll("partition"); } }
        public IList<string> Lines { get { return GetAll("line"); } }
        public int Outputs { get { return GetInt("outputs", 4, 0, 256); } }
    }
}
