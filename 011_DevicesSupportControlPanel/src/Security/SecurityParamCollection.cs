using System;
using System.Collections.Generic;

namespace DevicesSupport.ControlPanel.Security
{
    /// <summary>
    /// The security settings handed to a ControlPanelSession, found by key or by position.
    /// Both indexers give null when there is no such parameter, so the session can fall back from one
    /// to the other and then to its default code.
    /// </summary>
    public class SecurityParamCollection
    {
        private readonly List<SecurityParam> m_Params;

        public SecurityParamCollection(IEnumerable<SecurityParam> securityParams)
        {
            m_Params = new List<SecurityParam>();
            if (securityParams != null)
            {
                foreach (SecurityParam param in securityParams)
                {
                    if (param != null)
                    {
                        m_Params.Add(param);
                    }
                }
            }
        }

        public int Count { get { return m_Params.Count; } }

        /// <summary>
        /// The first parameter with this key (compared exactly), or null.
        /// </summary>
        public SecurityParam this[string key]
        {
            get
            {
                if (key == null)
                {
                    return null;
                }
                foreach (SecurityParam param in m_Params)
                {
                    if (String.Equals(param.Key, key, StringComparison.Ordinal))
                    {
                        return param;
                    }
                }
                return null;
            }
        }

        /// <summary>
        /// The parameter at this position, or null when the position is out of range.
        /// </summary>
        public SecurityParam this[int index]
        {
            get
            {
                if (index < 0 || index >= m_Params.Count)
                {
                    return null;
                }
                return m_Params[index];
            }
        }
    }
}
