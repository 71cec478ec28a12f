/*
 * Writes a digital output value to a DO module through the XPac library and reports any failure.
 * With fewer than four arguments it prints usage and does nothing else. Otherwise the connection
 * string picks one of three paths: a local write with a zero handle when it starts with "0", or
 * opening a UART and writing by plain slot or by remote address, chosen by its fourth character. A
 * failed library call prints the library's message and error code, then returns; on the UART paths
 * the port is closed after the write succeeds.
 */
using System;
using XPacNET;

namespace pac_WriteDO
{
    class Program
    {
        static void Main(string[] args)
        {
            bool rtn;
            IntPtr xpac;

            // Four arguments are needed: connection string, slot or address, channel count and
            // output value.
            if (args.Length < 4)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("usage: pac_WriteDO  ConnectionString   Slot|Address   total_channel   DO_value \n\n");
                Console.WriteLine("where\n");
                Console.WriteLine("   ConnectionString:\n");
                Console.WriteLine("      - 0        - the 8K series modules\n");
                Console.WriteLine("      - 87k/7k   -the COM port, baud rate, parity bits,\n");
                Console.WriteLine("                  data bits, and stop bits.\n\n");
                Console.WriteLine("   Slot:\n");
                Console.WriteLine("      - number of slot for local modules\n");
                Console.WriteLine("   Address:\n");
                Console.WriteLine("      - number of slot for remote modules\n");
                Console.WriteLine("   total_channel:\n");
                Console.WriteLine("      - number of DO's channel\n");
                Console.WriteLine("   DO_value:\n");
                Console.WriteLine("      - DO value to write to the DO module.\n");
            }
            else
            {
                // Only the first character is tested, so "0" and "05" both take the local path; an
                // empty first argument makes Substring throw.
                if (args[0].Substring(0, 1) == "0")          /* Local 8K DIO Modules */
                {
                    // IntPtr.Zero stands in for an opened port on this path. Convert throws
                    // FormatException on non-numeric text, and the value must fit an unsigned
                    // 32-bit integer.
                    rtn = XPac.pac_WriteDO(IntPtr.Zero, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToUInt32(args[3]));
                    if (rtn == false)
                    {
                        Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return;
                    }
                }
                else
                {
                    xpac = XPac.uart_Open(args[0]);
                    // A handle of -1 is the open-failure signal, so no write is attempted.
                    if (xpac == (IntPtr)(-1))
                    {
                        Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return;
                    }
                    // Index 3 must exist, so a connection string shorter than four characters
                    // throws here.
                    if (args[0].Substring(3, 1) == "1")      /* 8000 Model */
                    {
                        rtn = XPac.pac_WriteDO(xpac, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToUInt32(args[3]));
                        if (rtn == false)
                        {
                            Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return;
                        }
                    }
                    else  									/* 87K Modules (follow as the I-8K address) */
                    {
                        // The address is passed through PAC_REMOTE_IO rather than used as a plain
                        // slot number.
                        rtn = XPac.pac_WriteDO(xpac, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToUInt32(args[3]));
                        if (rtn == false)
                        {
                            Console.WriteLine("Write DO's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return;
                        }
                    }

                    // Reached only when the write above succeeded.
                    rtn = XPac.uart_Close(xpac);
                    if (rtn == false)
                    {
                        Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return;
                    }
                }
            }
        }
    }
}
