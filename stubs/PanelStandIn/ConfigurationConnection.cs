// The alarm panel's stand-in: a link on which the panel driver exchanges configuration with it.

using System;
using System.IO;

namespace PanelStandIn
{
    /// <summary>
    /// A connection on which the panel driver exchanges configuration with the panel: the
    /// configuration session's socket (after its SESSION document), or another link to the same
    /// panel. Disposing it closes the link; the logout of its session does that too.
    /// </summary>
    public class ConfigurationConnection : IDisposable
    {
        private readonly IDisposable m_Transport;

        public ConfigurationConnection(Stream stream, PanelSession session, string description, IDisposable transport)
        {
            Stream = stream;
            Session = session;
            Description = description;
            m_Transport = transport;
        }

        /// <summary>The driver's requests are read from it and the panel's replies written to it.</summary>
        public Stream Stream { get; private set; }

        /// <summary>The configuration session that authorized the connection; null for a link without one.</summary>
        public PanelSession Session { get; private set; }

        /// <summary>Where the connection comes from, for the log.</summary>
        public string Description { get; private set; }

        public void Dispose()
        {
            Stream.Dispose();
            if (m_Transport != null)
            {
                m_Transport.Dispose();
            }
        }
    }
}
