/*
 * Writes trace lines to the console under one shared lock, so output from concurrent threads never
 * interleaves.
 */
namespace DevicesSupport.ControlPanel.Logging
{
	public static class Logger
	{
		private static object m_LogMutex = new object();
	
		public static void lockTrace(string str)
		{
			lock (m_LogMutex) {
				System.Console.WriteLine (str);
			}
		}
		
		public static void lockTrace(string str, System.Exception ex)
		{
			// Held across all three writes, keeping an exception's report contiguous.
			lock (m_LogMutex) {
				System.Console.WriteLine (str);
				// The message says what failed; the stack alone does not.
				System.Console.WriteLine (ex.GetType ().Name + ": " + ex.Message);
				System.Console.WriteLine (ex.StackTrace);
			}
		}
	}
}
