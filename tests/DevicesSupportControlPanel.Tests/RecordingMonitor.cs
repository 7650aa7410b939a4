/*
 * Records every event it is notified of in one list that also serves as the lock, and lets a test
 * block until a matching event shows up. NotifyEvent appends under the lock and wakes all waiters.
 * WaitFor scans from a given index, then sleeps on the same lock until pulsed or until its
 * deadline passes. Count and Events read under the lock; Events returns a copy, so a caller can
 * enumerate it while events keep arriving.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DevicesSupport.ControlPanel.Monitor;

namespace DevicesSupportControlPanel.Tests
{
    /// <summary>An IMonitor that keeps every event and lets a test wait for one.</summary>
    public class RecordingMonitor : IMonitor
    {
        private readonly List<IEvent> m_Events = new List<IEvent>();

        public void NotifyEvent(IEvent ev)
        {
            lock (m_Events)
            {
                m_Events.Add(ev);
                // Wakes every WaitFor caller sleeping in Monitor.Wait, so each one rescans and
                // sees the new event.
                System.Threading.Monitor.PulseAll(m_Events);
            }
        }

        public int Count
        {
            get
            {
                lock (m_Events)
                {
                    return m_Events.Count;
                }
            }
        }

        public List<IEvent> Events
        {
            get
            {
                lock (m_Events)
                {
                    return m_Events.ToList();
                }
            }
        }

        /// <summary>The first event from position 'from' on that matches, or null after the time-out.</summary>
        public IEvent WaitFor(Func<IEvent, bool> match, int from, TimeSpan timeout)
        {
            DateTime deadline = DateTime.Now + timeout;
            lock (m_Events)
            {
                int next = from;
                while (true)
                {
                    // next is never reset, so each pass checks only the events added since the
                    // last scan; with from 3 and five events, indexes 3 and 4 are checked once
                    // each.
                    for (; next < m_Events.Count; next++)
                    {
                        if (match(m_Events[next]))
                        {
                            return m_Events[next];
                        }
                    }
                    TimeSpan left = deadline - DateTime.Now;
                    if (left <= TimeSpan.Zero)
                    {
                        return null;
                    }
                    // Wait releases the lock while sleeping so NotifyEvent can add events, and it
                    // returns on a pulse or when left elapses; the loop then rescans and rechecks
                    // the deadline.
                    System.Threading.Monitor.Wait(m_Events, left);
                }
            }
        }
    }
}
