// The alarm panel's stand-in: the console commands arm and disarm.

using System;
using System.Linq;

namespace PanelStandIn
{
    /// <summary>
    /// Console commands that arm and disarm an area as a panel code does: "arm AREA [CODE]",
    /// "disarm AREA [CODE]" (the first code of the settings when none is given), all its partitions
    /// when the code holds every partition, else the code's.
    /// </summary>
    public partial class ConsoleCommands
    {
        partial void TryRun(string command, string argument, ref bool handled)
        {
            if (command != "arm" && command != "disarm") return;
            handled = true;
            PanelState state = m_Server.State;
            string[] words = argument.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            int area;
            PanelUser user = words.Length > 1 ? state.FindUser(words[1]) : state.Users.FirstOrDefault();
            if (words.Length == 0 || !Int32.TryParse(words[0], out area) || user == null)
            {
                Console.Out.WriteLine("Usage: " + command + " AREA [CODE] (a code of the settings)");
            }
            else
            {
                Console.Out.WriteLine(state.Arm(user, area, state.MayArmTotal(user), command == "arm").Text);
            }
            Console.Out.Flush();
        }
    }
}
