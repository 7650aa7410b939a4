// The alarm panel's stand-in: its state (areas, partitions, lines, outputs, codes) and arming.

using System;
using System.Collections.Generic;
using System.Linq;

namespace PanelStandIn
{
    public class Area
    {
        public int Number;
        public string Name;
    }

    public class Partition
    {
        public string Id;
        public int AreaNumber;
        public bool Armed;
    }

    public class Line
    {
        public int Number;
        public string Name;
        public string PartitionId;
        public bool Open;
        /// <summary>Set when the line was open while its partition was armed; cleared when the partition is armed again.</summary>
        public bool AlarmMemory;
    }

    public class Output
    {
        public string Id;
        public bool Active;
    }

    /// <summary>A panel code and the partitions it may arm and disarm.</summary>
    public class PanelUser
    {
        public string Code;
        public List<string> Partitions = new List<string>();
    }

    /// <summary>What changed, for those who push it (the monitor connections).</summary>
    public class PanelChangedEventArgs : EventArgs
    {
        public PanelChangedEventArgs(string reason, ArmOperation operation)
        {
            Reason = reason;
            Operation = operation;
        }

        public string Reason { get; private set; }

        /// <summary>The arm or disarm that made the change, or null when something else did.</summary>
        public ArmOperation Operation { get; private set; }
    }

    /// <summary>An arm or disarm as the panel carried it out.</summary>
    public class ArmOperation
    {
        public int AreaNumber;
        public string AreaName;
        public bool Total;
        public bool On;
        /// <summary>The code that armed or disarmed.</summary>
        public PanelUser User;
        public List<string> ChangedPartitions = new List<string>();
    }

    /// <summary>The outcome of a request: a status code and its text, as the panel answers.</summary>
    public class PanelResult
    {
        public PanelResult(string code, string text)
        {
            Code = code;
            Text = text;
        }

        public string Code { get; private set; }
        public string Text { get; private set; }
        public bool Ok { get { return Code == StatusCodes.OK; } }
    }

    /// <summary>
    /// The panel's own state: its areas, partitions, lines, outputs and codes, and what arming and
    /// disarming does to them. Everything the stand-in answers is computed from this state and from
    /// the request. Every read or change of it holds SyncRoot; Changed is raised while SyncRoot is
    /// held, so that those who push the change see the state as the change left it and in order.
    ///
    /// Other parts of the panel (its memory, event log, keypad) are added as further files of this
    /// partial class.
    /// </summary>
    public partial class PanelState
    {
        public readonly object SyncRoot = new object();

        public readonly List<Area> Areas = new List<Area>();
        public readonly List<Partition> Partitions = new List<Partition>();
        public readonly List<Line> Lines = new List<Line>();
        public readonly List<Output> Outputs = new List<Output>();
        public readonly List<PanelUser> Users = new List<PanelUser>();

        public event EventHandler<PanelChangedEventArgs> Changed;

        public static PanelState FromSettings(PanelSettings settings)
        {
            PanelState state = new PanelState();

            IList<string> partitions = settings.Partitions;
            if (partitions.Count == 0)
            {
                partitions = new[] { "1:1", "2:1" };
            }
            foreach (string text in partitions)
            {
                string[] parts = text.Split(':');
                Partition partition = new Partition();
                partition.Id = parts[0].Trim();
                partition.AreaNumber = parts.Length > 1 ? parseNumber(parts[1], "partition " + text, 1, 127) : 1;
                if (partition.Id.Length == 0 || state.FindPartition(partition.Id) != null)
                {
                    throw new SettingsException("partition '" + text + "': the id is empty or given twice");
                }
                state.Partitions.Add(partition);
                if (state.FindArea(partition.AreaNumber) == null)
                {
                    state.Areas.Add(new Area { Number = partition.AreaNumber, Name = "Area " + partition.AreaNumber });
                }
            }

            IList<string> lines = settings.Lines;
            if (lines.Count == 0)
            {
                List<string> generated = new List<string>();
                foreach (Partition partition in state.Partitions)
                {
                    for (int i = 0; i < 4; i++)
                    {
                        generated.Add("Line " + (generated.Count + 1) + ":" + partition.Id);
                    }
                }
                lines = generated;
            }
            foreach (string text in lines)
            {
                int colon = text.LastIndexOf(':');
                Line line = new Line();
                line.Number = state.Lines.Count + 1;
                line.Name = (colon >= 0 ? text.Substring(0, colon) : text).Trim();
                line.PartitionId = colon >= 0 ? text.Substring(colon + 1).Trim() : state.Partitions[0].Id;
                if (line.Name.Length == 0 || state.FindLine(line.Name) != null)
                {
                    throw new SettingsException("line '" + text + "': the name is empty or given twice");
                }
                if (state.FindPartition(line.PartitionId) == null)
                {
                    throw new SettingsException("line '" + text + "': no partition " + line.PartitionId);
                }
                state.Lines.Add(line);
            }

            for (int i = 1; i <= settings.Outputs; i++)
            {
                state.Outputs.Add(new Output { Id = i.ToString() });
            }

            IList<string> codes = settings.Codes;
            if (codes.Count == 0)
            {
                codes = new[] { "000000" };
            }
            foreach (string text in codes)
            {
                int colon = text.IndexOf(':');
                PanelUser user = new PanelUser();
                user.Code = (colon >= 0 ? text.Substring(0, colon) : text).Trim();
                if (user.Code.Length == 0 || state.FindUser(user.Code) != null)
                {
                    throw new SettingsException("code '" + text + "': the code is empty or given twice");
                }
                if (colon >= 0)
                {
                    foreach (string id in text.Substring(colon + 1).Split(','))
                    {
                        string partitionId = id.Trim();
                        if (state.FindPartition(partitionId) == null)
                        {
                            throw new SettingsException("code '" + text + "': no partition " + partitionId);
                        }
                        user.Partitions.Add(partitionId);
                    }
                }
                else
                {
                    user.Partitions.AddRange(state.Partitions.Select(p => p.Id));
                }
                state.Users.Add(user);
            }

            return state;
        }

        private static int parseNumber(string text, string what, int min, int max)
        {
            int value;
            if (!Int32.TryParse(text.Trim(), out value) || value < min || value > max)
            {
                throw new SettingsException(what + ": expected a number from " + min + " to " + max);
            }
            return value;
        }

        public PanelUser FindUser(string code)
        {
            return Users.FirstOrDefault(u => u.Code == code);
        }

        public Area FindArea(int number)
        {
            return Areas.FirstOrDefault(a => a.Number == number);
        }

        public Partition FindPartition(string id)
        {
            return Partitions.FirstOrDefault(p => p.Id == id);
        }

        public Line FindLine(string name)
        {
            return Lines.FirstOrDefault(l => String.Equals(l.Name, name, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>Whether the code may arm and disarm every partition of the panel at once.</summary>
        public bool MayArmTotal(PanelUser user)
        {
            return Partitions.All(p => user.Partitions.Contains(p.Id));
        }

        public bool IsLineArmed(Line line)
        {
            Partition partition = FindPartition(line.PartitionId);
            return partition != null && partition.Armed;
        }

        public bool IsLineInAlarm(Line line)
        {
            return line.Open && IsLineArmed(line);
        }

        /// <summary>
        /// Arms (on) or disarms the partitions of an area: all of them for a total operation, which
        /// only a code holding every partition may do, or those of the code for a partial one.
        /// </summary>
        public PanelResult Arm(PanelUser user, int areaNumber, bool total, bool on)
        {
            lock (SyncRoot)
            {
                string verb = on ? "arm" : "disarm";
                Area area = FindArea(areaNumber);
                if (area == null)
                {
                    return new PanelResult(StatusCodes.BAD_REQUEST, "No area " + areaNumber);
                }

                List<Partition> targets;
                if (total)
                {
                    if (!MayArmTotal(user))
                    {
                        return new PanelResult(StatusCodes.NOT_ALLOWED, "This code may not " + verb + " all partitions");
                    }
                    targets = Partitions.Where(p => p.AreaNumber == areaNumber).ToList();
                }
                else
                {
                    targets = Partitions.Where(p => p.AreaNumber == areaNumber && user.Partitions.Contains(p.Id)).ToList();
                    if (targets.Count == 0)
                    {
                        return new PanelResult(StatusCodes.NOT_ALLOWED, "This code has no partition in " + area.Name + " to " + verb);
                    }
                }

                ArmOperation operation = new ArmOperation { AreaNumber = area.Number, AreaName = area.Name, Total = total, On = on, User = user };
                foreach (Partition partition in targets)
                {
                    if (partition.Armed != on)
                    {
                        partition.Armed = on;
                        operation.ChangedPartitions.Add(partition.Id);
                        if (on)
                        {
                            // Arming starts afresh: the memory of earlier alarms is cleared, and a
                            // line still open alarms at once.
                            foreach (Line line in Lines.Where(l => l.PartitionId == partition.Id))
                            {
                                line.AlarmMemory = line.Open;
                            }
                        }
                    }
                }

                string names = String.Join(", ", targets.Select(p => p.Id));
                if (operation.ChangedPartitions.Count == 0)
                {
                    return new PanelResult(StatusCodes.OK, area.Name + ": partition " + names + " already " + (on ? "armed" : "disarmed"));
                }

                string reason = area.Name + ": partition " + String.Join(", ", operation.ChangedPartitions) + (on ? " armed" : " disarmed");
                OnChanged(new PanelChangedEventArgs(reason, operation));
                return new PanelResult(StatusCodes.OK, reason);
            }
        }

        /// <summary>Opens or closes a line (a door, a window), as its detector would.</summary>
        public PanelResult SetLineOpen(string lineName, bool open)
        {
            lock (SyncRoot)
            {
                Line line = FindLine(lineName);
                if (line == null)
                {
                    return new PanelResult(StatusCodes.BAD_REQUEST, "No line " + lineName);
                }
                if (line.Open == open)
                {
                    return new PanelResult(StatusCodes.OK, line.Name + " already " + (open ? "open" : "closed"));
                }
                line.Open = open;
                if (IsLineInAlarm(line))
                {
                    line.AlarmMemory = true;
                }
                string reason = line.Name + (open ? " opened" : " closed");
                OnChanged(new PanelChangedEventArgs(reason, null));
                return new PanelResult(StatusCodes.OK, reason);
            }
        }

        /// <summary>How an area stands: TOTAL ARMED, PARTIAL ARMED or UNARMED.</summary>
        public string AreaStatusText(Area area)
        {
            List<Partition> partitions = Partitions.Where(p => p.AreaNumber == area.Number).ToList();
            int armed = partitions.Count(p => p.Armed);
            return armed == 0 ? "UNARMED" : armed == partitions.Count ? "TOTAL ARMED" : "PARTIAL ARMED";
        }

        /// <summary>One line of text for the whole panel, e.g. "Area 1 PARTIAL ARMED (1 ARMED, 2 UNARMED)".</summary>
        public string Summary()
        {
            lock (SyncRoot)
            {
                return String.Join("; ", Areas.Select(a => a.Name + " " + AreaStatusText(a) + " ("
                    + String.Join(", ", Partitions.Where(p => p.AreaNumber == a.Number).Select(p => p.Id + (p.Armed ? " ARMED" : " UNARMED"))) + ")"));
            }
        }

        /// <summary>Tells those who listen that the state changed. Call it holding SyncRoot.</summary>
        protected void OnChanged(PanelChangedEventArgs change)
        {
            Log.Write("state: " + change.Reason + " -> " + Summary());
            EventHandler<PanelChangedEventArgs> handler = Changed;
            if (handler != null)
            {
                handler(this, change);
            }
        }
    }
}
