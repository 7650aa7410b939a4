// The alarm panel's stand-in: its serial port, which carries the configuration exchange.

using System;
using System.IO;
using System.IO.Ports;
using System.Threading;

namespace PanelStandIn
{
    /// <summary>
    /// The panel's serial port (--serial DEVICE): the same configuration exchange as on the
    /// configuration port, on a serial line. On this machine the line is one end of a
    /// pseudo-terminal pair made by socat; the driver opens the other end as its COM port.
    /// No login comes first on a serial line: the code of the exchange's own session request is
    /// the only check. The port is opened again when the driver's side goes away; a device that
    /// cannot be opened is told once on the log.
    /// </summary>
    public static class SerialLink
    {
        public static void Start(PanelServer server)
        {
            string device = server.Settings.SerialDevice;
            if (device == null)
            {
                return;
            }
            int baud = server.Settings.SerialBaud;
            Thread t = new Thread(() => run(server, device, baud));
            t.IsBackground = true;
            t.Name = "serial " + device;
            t.Start();
        }

        private static void run(PanelServer server, string device, int baud)
        {
            while (true)
            {
                SerialPort port = new SerialPort(device, baud, Parity.None, 8, StopBits.One);
                port.Handshake = Handshake.None;
                try
                {
                    port.Open();
                }
                catch (Exception e)
                {
                    // Mono's SerialPort asks a device for its modem lines, which a pseudo-terminal
                    // does not have: it cannot open one end of a socat pair ("Inappropriate ioctl
                    // for device"). The panel then has no serial port.
                    Log.Write("serial: cannot open " + device + ": " + e.Message);
                    return;
                }
                try
                {
                    Log.Write("serial: " + device + " open at " + baud);
                    ConfigurationConnection connection = new ConfigurationConnection(port.BaseStream, null, "serial " + device, port);
                    new ConfigurationHandler(server.State, server.Settings).Serve(connection);
                    Log.Write("serial: " + device + ": exchange ends");
                }
                catch (Exception e)
                {
                    Log.Write("serial: " + device + ": " + e.Message);
                }
                finally
                {
                    try { port.Close(); } catch (Exception) { }
                }
                Thread.Sleep(500);
            }
        }
    }
}
