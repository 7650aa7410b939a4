namespace DevicesSupport.ControlPanel.Security
{
    /// <summary>
    /// One security setting of a session, such as the panel code under
    /// ControlPanelSession.CONTROL_PANEL_CODE_KEY_TAG.
    /// </summary>
    public class SecurityParam
    {
        private readonly string m_Key;
        private readonly string m_Value;

        public SecurityParam(string key, string value)
        {
            m_Key = key;
            m_Value = value;
        }

        public string Key { get { return m_Key; } }

        public string Value { get { return m_Value; } }
    }
}
