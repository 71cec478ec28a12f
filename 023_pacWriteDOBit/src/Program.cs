/*
 * Sets one digital output channel to on or off from five command-line arguments: connection
 * string, slot or address, total channel count, channel and value. When the connection string
 * starts with "0", it writes through a zero handle and opens no port. Otherwise it opens a serial
 * port from that string, writes through the port handle, then closes it. Each failure prints the
 * library's error message and code.
 */
using System;
using System.Linq;
using XPacNET;

namespace pac_WriteDOBit
{
    class Program
    {
        static void Main(string[] args)
        {
            // With fewer than five arguments it prints usage and exits. Any arguments past the
            // fifth are ignored.
            if(args.Count() < 5)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("usage: pac_WriteDOBit  ConnectionString   Slot|Address   total_channel   Channel   value \n\n");
                Console.WriteLine("where\n");
				Console.WriteLine("   ConnectionString:\n");
                Console.WriteLine("      - 0        - the 8K series modules\n");
				Console.WriteLine("      - 87k/7k   -the COM port, baud rate, parity bits,\n" );
				Console.WriteLine("                  data bits, and stop bits.\n\n" );
				Console.WriteLine("   Slot:\n");
				Console.WriteLine("      - number of slot for local modules\n");
				Console.WriteLine("   Address:\n");
				Console.WriteLine("      - number of slot for remote modules\n");
                Console.WriteLine("   total_channel:\n");
                Console.WriteLine("      - number of DO's channel\n");
                Console.WriteLine("   channel:\n");
                Console.WriteLine("      - The DO channel to change.\n");
                Console.WriteLine("   DO_value:\n");
                Console.WriteLine("      - 1 is to turn on the DO channel; 0 is off.\n");
                return;
            }
            bool result;
            IntPtr icomport;
            // Substring(0, 1) throws on an empty first argument. Convert.ToInt32 throws on
            // arguments that are not numbers, so bad input ends the program before any write.
            if (args[0].Substring(0, 1) == "0")
            {
                result = XPac.pac_WriteDOBit(IntPtr.Zero, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), Convert.ToInt32(args[4]));
                if (!result)
                {
                    Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError());
                }
                return;
            }
            // The whole connection string is passed to uart_Open. A handle of -1 means the open
            // failed, and the program stops before any write.
            icomport = XPac.uart_Open(args[0]);
            if (icomport == (IntPtr)(-1))
            {
                Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                return;
            }
            // A fourth character of "1" passes args[1] unchanged. Any other character wraps it
            // with PAC_REMOTE_IO first. Substring(3, 1) throws if the string is shorter than four
            // characters.
            if (args[0].Substring(3, 1) == "1")
            {
                result = XPac.pac_WriteDOBit(icomport, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), Convert.ToInt32(args[4]));
                if (!result)
                {
                    Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError());
                    return;
                }
            } else {
                result = XPac.pac_WriteDOBit(icomport, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]),Convert.ToInt32(args[3]),Convert.ToInt32(args[4]));
                if (!result)
                {
                    Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError());
                    return;
                }
            }
            // The port is closed only after a successful write.
            result = XPac.uart_Close(icomport);
            if (!result)
            {
                Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                return;
            }
        }
    }
}
