/*
 * Keeps one native port handle, which Shutdown_Port hands to Module.CloseHandle.
 */
using System.Windows.Forms;

namespace RS232
{
	public class Rs232
	{
		public unsafe void* hPort;
		// Shut down the port.
		public unsafe void Shutdown_Port()
		{
			if(hPort!=null)
			{
				Module.CloseHandle(hPort);
				// Resetting to null makes later Shutdown_Port calls skip the close.
				hPort=null;
			}
		}
		public Rs232()
		{
		}
	}
}
