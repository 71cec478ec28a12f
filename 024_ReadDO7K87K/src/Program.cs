/*
 * Reads the digital output value of a 7K or 87K module through the XPac library and prints it as a
 * number. With fewer than three arguments it only prints usage. Otherwise it opens the COM port
 * named by the connection string, reads the outputs from a local slot or a remote address, prints
 * the result and closes the port.
 */
using System;
using System.Linq;
using XPacNET;

namespace ReadDO7K87K
{
    class Program
    {
        static void Main(string[] args)
        {
            // Check for the parameter of count
            if (args.Count() < 3 )
            {
                // Reached when fewer than three arguments are given, so no port is opened.
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("This demo is only for 87K and 7K modules.\n");

                Console.WriteLine("usage: ReadDO7K87K  ConnectionString   Slot|Address   iDO_TotalCh \n\n");

                Console.WriteLine("where\n");


                Console.WriteLine("   ConnectionString:\n");


                Console.WriteLine("      -the COM port, baud rate, parity bits,\n");

                Console.WriteLine("       data bits, and stop bits.\n\n");


                Console.WriteLine("   Slot:\n");


                Console.WriteLine("      - number of slot for local modules\n");


                Console.WriteLine("   Address:\n");


                Console.WriteLine("      - number of slot for remote modules\n");


                Console.WriteLine("   iDO_TotalCh:\n");


                Console.WriteLine("      - number of DO's channel\n");

            }
            else 
            {
            // Filled through the ref argument of pac_ReadDO and printed as a decimal integer.
            UInt32 value=0;

            bool bRetVal;

            // Open the COM port given by the connection string
            IntPtr hCom = XPac.uart_Open(args[0]);

            // A handle of -1 means the open failed; the library's last error code and its message
            // are reported.
            if ( hCom == (IntPtr)(-1) )
            {
                Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");

                return;
            }
            else
            {
                //Check local modules or remote modules ?
                if (args[0].Substring(3,1) == "1") 
                {
                
                    // The branch depends on the fourth character of the connection string: a
                    // string starting with "COM1" gives "1", so args[1] is passed unchanged as a
                    // local slot number and args[2] as the channel count.
                    bRetVal = XPac.pac_ReadDO(hCom, Convert.ToInt32(args[1]),Convert.ToInt32(args[2]), ref value);
                
                    if ( bRetVal == false )
                    {
                        Console.WriteLine("Read DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError()); 
                        return;
                    }
                }
                else 
                {
                   
                    // Any other fourth character leads here: args[1] is treated as a remote module
                    // address and wrapped by PAC_REMOTE_IO before the read.
                    bRetVal = XPac.pac_ReadDO(hCom,XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])),Convert.ToInt32(args[2]),ref value);
                   
                    if ( bRetVal == false )
                    {
                        Console.WriteLine("Read DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError()); 
                        return;
                    }
                
                }
                // Reached only after a successful read in either branch.
                Console.WriteLine("The DO's value is " + value.ToString()); 

                // The port is closed after the value is printed, so a close failure is reported
                // after the value has already been shown.
                bRetVal = XPac.uart_Close(hCom);

                if ( bRetVal == false )
                {
                    Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n"); 

                    return;
                }
            }
        }
     }


    }
}
