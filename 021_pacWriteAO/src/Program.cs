/*
 * Writes one analog output value to an I/O module from the command line. With fewer than five
 * arguments it only prints usage text. Otherwise it opens a serial port from the first argument,
 * sends the value through XPac.pac_WriteAO and then closes the port. The fourth character of the
 * connection string decides whether the second argument is used as a plain slot number or passed
 * through XPac.PAC_REMOTE_IO as a remote address. A failing open or write prints the message and
 * code from XPac.pac_GetLastError and returns at once.
 */
using System;
using System.Linq;
// ***************************************************************** //
// Adding the XPacNET library.
// ***************************************************************** //
using XPacNET;

namespace pac_WriteAO
{
    class Program
    {
        static void Main(string[] args)
        {
            bool bRetVal;
            IntPtr pCom;

            // The arguments are positional: connection string, slot or address, channel, total
            // channel count and value; any arguments after the fifth are ignored.
            if (args.Count() < 5)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("This demo is only for 87K and 7K modules.\n");
                Console.WriteLine("usage: pac_WriteAO  ConnectionString   Slot|Address   iChannel   iAO_TotalCh   fValue \n\n");

                Console.WriteLine("where\n");
                Console.WriteLine("   ConnectionString:\n");
                Console.WriteLine("      -the COM port, baud rate, parity bits,\n");
                Console.WriteLine("       data bits, and stop bits.\n\n");
                Console.WriteLine("   Slot:\n");
                Console.WriteLine("      - number of slot for local modules\n");
                Console.WriteLine("   Address:\n");
                Console.WriteLine("      - number of slot for remote modules\n");
                Console.WriteLine("   iChannel:\n");
                Console.WriteLine("      - channel that is written the AO value\n");
                Console.WriteLine("   iAO_TotalCh:\n");
                Console.WriteLine("      - number of AO's channel\n");
                Console.WriteLine("   fValue:\n");
                Console.WriteLine("      - AO value to write to the AO module.\n");
            }
            else
            {
                // Connect to the XPAC controller.
                pCom = XPac.uart_Open(args[0]);
                // uart_Open reports failure as a handle of -1, so the check compares against
                // IntPtr(-1) rather than against zero.
                if(pCom == new IntPtr(-1))
                {
                    Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError())
                        + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                    return;
                }
                // Character index 3 of the connection string picks the branch: "COM1,9600,N,8,1"
                // has '1' there and takes the local branch, while "COM2,9600,N,8,1" takes the
                // remote one. In both branches Convert.ToInt32 throws FormatException on
                // non-numeric text, and the value is parsed as a double and then narrowed to
                // float.
                if (args[0].Substring(3, 1) == "1")
                {
                    // Write AO's value from local module.
                    bRetVal = XPac.pac_WriteAO(pCom, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), (float)(Convert.ToDouble(args[4])));
                    if( bRetVal == false )
                    {
                        Console.WriteLine("Write AO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError())
                            + ". The error code is " + XPac.pac_GetLastError().ToString());
                        return;
                    }
                }
                else
                {
                    // Write AO's value from remote module.
                    bRetVal = XPac.pac_WriteAO(pCom, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), (float)(Convert.ToDouble(args[4])));
                    if( bRetVal == false )
                    {
                        Console.WriteLine("Write AO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError())
                            + ". The error code is " + XPac.pac_GetLastError().ToString());
                        return;
                    }
                }

                // Close the serial connection and free memory.
                bRetVal = XPac.uart_Close(pCom);
                // The close is reached only after a successful write, and the empty else branch
                // means success prints nothing.
                if(bRetVal == false)
                {
                    Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError())
                        + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                }
                else
                {
                }
            }
        }
    }
}
