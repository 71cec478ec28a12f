/*
 * Reads the digital inputs of one I/O module and prints them as a single number. A connection
 * string starting with "0" reads directly with a null handle. Any other string is opened as a
 * serial port with uart_Open, read through that handle, then closed. Each failing call prints the
 * library's error message and code, then ends the program.
 */
using System.Linq;
using XPacNET;

namespace pac_ReadDI
{
    class Program
    {
        static void Main(string[] args)
        {
            // With fewer than three arguments only the usage text is printed and no hardware is
            // touched; arguments past the third are ignored.
            if (args.Count() < 3)
            {
                System.Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                System.Console.WriteLine("usage: pac_ReadDI  ConnectionString   Slot|Address   iDI_TotalCh \n\n");
                System.Console.WriteLine("where\n");
                System.Console.WriteLine("   ConnectionString:\n");
                System.Console.WriteLine("      - 0        - the 8K series modules\n");
                System.Console.WriteLine("      - 87k/7k   -the COM port, baud rate, parity bits,\n");
                System.Console.WriteLine("                  data bits, and stop bits.\n\n");
                System.Console.WriteLine("   Slot:\n");
                System.Console.WriteLine("      - number of slot for local modules\n");
                System.Console.WriteLine("   Address:\n");
                System.Console.WriteLine("      - number of slot for remote modules\n");
                System.Console.WriteLine("   iDI_TotalCh:\n");
                System.Console.WriteLine("      - number of DI's channel\n");
            }
            else
            {
                bool bRet;
                // pac_ReadDI fills this through ref; it stays 0 unless a read runs.
                uint iValue = 0;

                // Only the first character is compared, so any connection string beginning with
                // "0" takes the local path.
                if (args[0].Substring(0, 1) == "0")
                {
                    // args[1] is the slot and args[2] the channel count; Convert.ToInt32 throws
                    // FormatException on non-numeric text before the read runs.
                    bRet = XPac.pac_ReadDI(System.IntPtr.Zero, System.Convert.ToInt32(args[1]), System.Convert.ToInt32(args[2]), ref iValue);

                    if (!bRet)
                    {
                        System.Console.WriteLine("Read DI's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                        return;
                    }
                }
                else
                {
                    System.IntPtr hPort = XPac.uart_Open(args[0]);

                    // uart_Open reports failure with a handle of -1, so this check must come
                    // before any read through hPort.
                    if (hPort == (System.IntPtr)(-1))
                    {
                        System.Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                        return;
                    }

                    // The fourth character of the connection string picks the branch: "1" passes
                    // args[1] unchanged, any other character has it wrapped by PAC_REMOTE_IO
                    // first.
                    if (args[0].Substring(3, 1) == "1")
                    {
                        bRet = XPac.pac_ReadDI(hPort, System.Convert.ToInt32(args[1]), System.Convert.ToInt32(args[2]), ref iValue);

                        if (!bRet)
                        {
                            System.Console.WriteLine("Read DI's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                            return;
                        }
                    }
                    else
                    {
                        bRet = XPac.pac_ReadDI(hPort, XPac.PAC_REMOTE_IO(System.Convert.ToInt32(args[1])), System.Convert.ToInt32(args[2]), ref iValue);

                        if (!bRet)
                        {
                            System.Console.WriteLine("Read DI's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                            return;
                        }
                    }

                    // Close is reached only after a successful read on either serial branch.
                    bRet = XPac.uart_Close(hPort);

                    if (!bRet)
                    {
                        System.Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                        return;
                    }
                }

                // Printed as an unsigned decimal. Reached only after the read succeeds, and on the
                // serial path after the close succeeds too.
                System.Console.WriteLine("The DI's Value is " + iValue.ToString() + "\n");
            }
        }
    }
}
