namespace DevicesSupport.ControlPanel.Logging
{
	public static class Logger
	{
		/// <summary>
		/// Shared by both overloads, so all log output is serialized through this one lock.
		/// </summary>
		private static object m_LogMutex = new object();
	
		public static void lockTrace(string str)
		{
			lock (m_LogMutex) {
				System.Console.WriteLine (str);
			}
		}
		
		public static void lockTrace(string str, System.Exception ex)
		{
			// Both lines are written under one lock so another thread's message cannot land
			// between message and stack trace.
			lock (m_LogMutex) {
				System.Console.WriteLine (str);
				System.Console.WriteLine (ex.StackTrace);
			}
		}
	}
}
