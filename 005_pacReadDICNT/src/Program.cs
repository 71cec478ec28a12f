/*
 * Reads or clears the digital-input counter of one channel on an I/O module reached through a
 * serial port, driven by five command-line arguments. Main opens the port from the connection
 * string, then picks local or remote addressing by whether the fourth character of that string is
 * "1", and picks read or clear by the fifth argument. Failures to open, read or clear print the
 * library's error message and code and return -1. After a successful read or clear the port is
 * closed and 0 is returned.
 */
using System;
using System.Linq;
using XPacNET;

namespace pac_ReadDICNT
{
    class Program
    {
        
        /// <summary>
        /// The return value is the process exit code: -1 for an open, read or clear failure, and 0
        /// otherwise, including the usage case. Convert.ToInt32 throws FormatException on a
        /// non-numeric slot, channel or channel-count argument, and nothing here catches it.
        /// </summary>
        static int Main(string[] args)
        {
            bool status = false;
            // Filled through the ref parameter of pac_ReadDICNT and printed only after a
            // successful read; the clear path never reads it.
            UInt32 Counter=0;
            IntPtr hUart;

            // Fewer than five arguments only prints the usage text and then falls through to
            // return 0. Arguments beyond the fifth are ignored.
            if (args.Count() < 5)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("This demo is only for 87K and 7K modules.\n");
                Console.WriteLine("usage: pac_ReadDICNT  ConnectionString   Slot|Address   iChannel   iDI_TotalCh  ReadEnable\n\n");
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
                Console.WriteLine("   iDI_TotalCh:\n");
                Console.WriteLine("      - number of DI's channel\n");
                Console.WriteLine("   ReadEnable:\n");
                Console.WriteLine("      - 1 Read DI counter values\n");
                Console.WriteLine("      - 0 Clear DI counter values\n");

               
            }
            else
            {
                //
                // To open COM port
                // e.g.: uart_Open("COM1,115200,N,8,1")
                hUart = XPac.uart_Open(args[0]);
                // uart_Open reports failure with a handle value of -1 rather than a zero handle,
                // so this comparison is the only open check.
                if (hUart == (IntPtr)(-1))
                {
                    
                    // The error is looked up twice, once for the readable message and once for the
                    // numeric code, both taken from pac_GetLastError.
                    Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                      ". The error code is " + XPac.pac_GetLastError() + "\n");
                    return -1;
                }
                //
                // COM1 is the bus of the local I/O modules
                if (args[0].Substring(3, 1) == "1")
                {
                    //
                    // Is 'Read' enable
                    //   - 1 : Read DI counters value
                    //   - 0 : Clear DI counters value
                    if (args[4] == "1")
                    {
                        // Read DI counters value of local I/O
                        status = XPac.pac_ReadDICNT(hUart,
                                                    Convert.ToInt32(args[1]),
                                                    Convert.ToInt32(args[2]),
                                                    Convert.ToInt32(args[3]),
                                                    ref Counter);
                        // A false status means no counter value was delivered, so Counter is not
                        // printed.
                        if (!status)
                        {
                            Console.WriteLine("Read DI counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                              ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        else
                        {

                            // Counter is unsigned, so the value prints as a non-negative decimal
                            // number.
                            Console.WriteLine("DI counter value is " + Counter + "\n");
                        }
                    }
                    else
                    {
                        //
                        // Clear DI counters value of local I/O
                        status = XPac.pac_ClearDICNT(hUart,
                                                     Convert.ToInt32(args[1]),
                                                     Convert.ToInt32(args[2]),
                                                     Convert.ToInt32(args[3]));
                        // This clear branch runs for any fifth argument other than exactly "1", so
                        // values such as "0", "2" or "no" all clear the counter.
                        if (!status)
                        {
                            Console.WriteLine("Clear DI counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                              ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        else
                        {
                            // On the local bus, args[1] is passed to the library unchanged as the
                            // slot number.
                            Console.WriteLine("Clear DI count successfully.\n");
                        }

                    }
                }
                else
                {
                    //
                    // Is 'Read' enable
                    //   - 1 : Read DI counters value
                    //   - 0 : Clear DI counters value
                    if (args[4] == "1")
                    {
                        // Read DI counters value of remote I/O 
                        status = XPac.pac_ReadDICNT(hUart,
                                                    XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])),
                                                    Convert.ToInt32(args[2]),
                                                    Convert.ToInt32(args[3]),
                                                    ref Counter);
                        // On the remote path, args[1] first goes through PAC_REMOTE_IO instead of
                        // being passed as a raw slot number. The channel and channel-count
                        // arguments are passed as on the local path.
                        if (!status)
                        {
                            Console.WriteLine("Read DI counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                              ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        else
                        {

                            Console.WriteLine("DI counter value is " + Counter + "\n");
                        }
                    }
                    else
                    {
                        //
                        // Clear DI counters value of remote I/O 
                        status = XPac.pac_ClearDICNT(hUart,
                                                     XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])),
                                                     Convert.ToInt32(args[2]),
                                                     Convert.ToInt32(args[3]));
                        // As on the local path, any fifth argument other than "1" reaches this
                        // clear call.
                        if (!status)
                        {
                            Console.WriteLine("Clear DI counter's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                              ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        else
                        {
                            Console.WriteLine("Clear DI count successfully.\n");
                        }

                    }
                }

                // The port is closed only after a read or clear has succeeded, because each
                // failure above returns before this point.
                status = XPac.uart_Close(hUart);
                // A close failure is reported but does not change the outcome: execution continues
                // to return 0.
                if (!status)
                {
                    Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                                      " . The error code is " + XPac.pac_GetLastError() + "\n");

                }

            }

            // The usage branch, a successful read and a successful clear all finish here with exit
            // code 0.
            return 0;

        }
    }
}
