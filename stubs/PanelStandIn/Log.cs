using System;

namespace PanelStandIn
{
    /// <summary>
    /// What the stand-in does, one line each, on standard error. Standard output carries only the
    /// ready line and the answers to console commands.
    /// </summary>
    public static class Log
    {
        private static readonly object s_Mutex = new object();

        public static void Write(string text)
        {
            lock (s_Mutex)
            {
                Console.Error.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + text);
                Console.Error.Flush();
            }
        }
    }
}
