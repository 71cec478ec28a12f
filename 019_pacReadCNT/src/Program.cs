/*
 * Opens a serial port from the first argument, then reads or clears one counter channel on either
 * a local-slot module or a remote-address module, and prints the result. The fourth character of
 * the connection string picks local or remote addressing, and the fourth argument picks reading or
 * clearing. A library failure prints its message and code and ends with -1, while success and the
 * usage text end with 0.
 */
namespace pac_ReadCNT {

    using System;
    using System.Linq;
    using XPacNET;

    class Program {
		static int Main(string[] args) {

			bool IsSuccess = false;
			UInt32 RetVal = 0;
			IntPtr hPort;

			// All four arguments are indexed below, so with fewer the program prints usage and
			// exits with 0 before any port is opened.
			if (args.Count() < 4) {
				Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
				Console.WriteLine("usage: pac_ReadCNT  ConnectionString   Slot|Address   iChannel  ReadEnable\n\n");
				Console.WriteLine("where\n");
				Console.WriteLine("   ConnectionString:\n");
				Console.WriteLine("      -the COM port, baud rate, parity bits,\n");
				Console.WriteLine("       data bits, and stop bits.\n\n");
				Console.WriteLine("   Slot:\n");
				Console.WriteLine("      - number of slot for local modules\n");
				Console.WriteLine("   Address:\n");
				Console.WriteLine("      - number of slot for remote modules\n");
				Console.WriteLine("   iChannel:\n");
				Console.WriteLine("      - channel that the counter value belongs\n");
				Console.WriteLine("   ReadEnable:\n");
				Console.WriteLine("      - 1 Read counter values\n");
				Console.WriteLine("      - 0 Clear counter values\n");
				return 0;
			}

			hPort = XPac.uart_Open(args[0]);
			// A handle of -1 marks a failed open, and nothing else is attempted.
			if (hPort == (IntPtr)(-1)) {
				Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
				return -1;
			}

			// The character at index 3 of the connection string picks the branch:
			// "COM1,9600,N,8,1" yields "1" and goes local, while "COM2,..." yields "2" and goes
			// remote.
			if (args[0].Substring(3, 1) == "1") { // Module at local
				// Only the exact text "1" reads, and "0" or any other value falls through to the
				// clear branch.
				if (args[3] == "1") { // Read counter values
					// Arguments 1 and 2 become the slot and the channel, and a non-numeric value
					// makes Convert.ToInt32 throw before the call.
					IsSuccess = XPac.pac_ReadCNT(hPort, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), ref RetVal);
					if (!IsSuccess) {
						Console.WriteLine("Read counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
						return -1;
					}
					Console.WriteLine("Counter value is {0}\n", RetVal);
				}
				else {
					IsSuccess = XPac.pac_ClearCNT(hPort, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]));
					if (!IsSuccess) {
						Console.WriteLine("Clear counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
						return -1;
					}
					Console.WriteLine("Clear counter values successfully.\n");
				}
			}
			else {  // Module at remote 
				if (args[3] == "1") { // Read counter values
					// The remote branch passes the address through PAC_REMOTE_IO instead of using
					// the number directly, as the local branch does.
					IsSuccess = XPac.pac_ReadCNT(hPort, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), ref RetVal);
					if (!IsSuccess) {
						Console.WriteLine("Read counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
						return -1;
					}
					Console.WriteLine("Counter value is {0}\n", RetVal);
				}
				else {
					IsSuccess = XPac.pac_ClearCNT(hPort, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]));
					if (!IsSuccess) {
						Console.WriteLine("Clear counter Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
						return -1;
					}
					Console.WriteLine("Clear counter values successfully.\n");
				}
			}
			// A close failure is reported, but the exit code stays 0.
			IsSuccess = XPac.uart_Close(hPort);
			if (!IsSuccess)
				Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + " . The error code is " + XPac.pac_GetLastError() + "\n");
			return 0;
		}
	}
}
