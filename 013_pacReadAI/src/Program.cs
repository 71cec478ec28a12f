/*
 * Command-line tool that opens a serial connection described by its first argument, reads one
 * analog input value from a module through XPacNET, prints it and closes the port. With fewer than
 * four arguments it only prints usage text. The connection string's fourth character decides
 * whether the second argument is a local slot or is passed through PAC_REMOTE_IO as a remote
 * address. Each library failure is reported with the message and code from pac_GetLastError.
 */
using System;
using System.Linq;
using XPacNET;
namespace pac_ReadAI
{
    class Program
    {
        static void Main(string[] args)
        {
            {
                bool res;
                float value;
                IntPtr fd;
                // Arguments beyond the fourth are ignored; with fewer, only the usage text is
                // printed and nothing is opened.
                if (args.Count() < 4)
                {
                    Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                    Console.WriteLine("This demo is only for 87K and 7K modules.\n");
                    Console.WriteLine("usage: pac_ReadAI  ConnectionString   Slot|Address   iChannel   iAI_TotalCh \n\n");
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
                    Console.WriteLine("   iAI_TotalCh:\n");
                    Console.WriteLine("      - number of AI's channel\n");
                }
                else
                {
                    {
                        // The value must be assigned before it can be passed by ref to pac_ReadAI.
                        value = 0;
                        fd = XPac.uart_Open(args[0]);
                        // uart_Open signals failure with a handle of -1 rather than by throwing.
                        if (fd == new IntPtr(-1))
                        {
                            // pac_GetLastError is called twice, once for the message text and once
                            // for the numeric code.
                            Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                        }
                        else
                        {
                            // The fourth character of the connection string picks the addressing
                            // mode: "COM1,9600,..." gives "1" and the local path, while "COM2,..."
                            // gives "2" and the remote path. A string shorter than four characters
                            // makes Substring throw.
                            if (args[0].Substring(3, 1) == "1")
                            {
                                {

                                    // Slot, channel and total channel count are parsed with
                                    // Convert.ToInt32, which throws on non-numeric text; the
                                    // reading is written into value.
                                    res = XPac.pac_ReadAI(fd, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref value);
                                    if (res == false)
                                    {
                                        Console.WriteLine("Read AI's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                                        return;
                                    }

                                }
                            }
                            else
                            {
                                {

                                    // The address is wrapped by PAC_REMOTE_IO so the library
                                    // treats it as a remote module.
                                    res = XPac.pac_ReadAI(fd, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref value);
                                    if (res == false)
                                    {
                                        Console.WriteLine("Read AI's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                                        return;
                                    }

                                }
                            }

                            Console.WriteLine("The AI's value is " + value.ToString() + "\n");
                            // A close failure is only reported, after the value has already been
                            // printed.
                            res = XPac.uart_Close(fd);
                            if (res == false)
                            {
                                Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                            }
                        }

                    }
                }

            }

        }
    }
}
