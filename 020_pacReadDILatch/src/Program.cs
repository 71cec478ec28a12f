/*
 * Opens a serial port from a connection string, then reads or clears the digital-input latch of a
 * module through the XPac API and prints the result. Main takes five positional arguments, opens
 * the port, picks a local or remote path from the connection string, and closes the port at the
 * end. The local path does one read or one clear, chosen by the fifth argument. The remote path
 * runs a fixed sequence of clear, read, wait, read, wait, clear and read, driven by console key
 * presses. Each failed open, read or clear prints the library's message and code and returns -1.
 */
using System;
using System.Linq;
using XPacNET;

namespace pac_ReadDILatch
{
    class Program
    {
        static int Main(string[] args)
        {
            bool bRetVal = false;
            // retVal receives the latch value through the ref parameter of pac_ReadDILatch and is
            // printed as an unsigned decimal number.
            UInt32 retVal = 0;
            IntPtr PortID;

            // With fewer than five arguments only the usage text prints and Main falls through to
            // return 0; arguments past the fifth are ignored.
            if (args.Count() < 5)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("This demo is only for 87K and 7K modules.\n");
                Console.WriteLine("usage: pac_ReadDILatch  ConnectionString   Slot|Address   iDI_TotalCh  iLatchType ReadEnable\n\n");
                Console.WriteLine("where\n");
                Console.WriteLine("   ConnectionString:\n");
                Console.WriteLine("      -the COM port, baud rate, parity bits,\n");
                Console.WriteLine("       data bits, and stop bits.\n\n");
                Console.WriteLine("   Slot:\n");
                Console.WriteLine("      - number of slot for local modules\n");
                Console.WriteLine("   Address:\n");
                Console.WriteLine("      - number of slot for remote modules\n");
                Console.WriteLine("   iDI_TotalCh:\n");
                Console.WriteLine("      - number of DI's channel\n");
                Console.WriteLine("   iLatchType:\n");
                Console.WriteLine("      - 1 latched high\n");
                Console.WriteLine("      - 0 latched low\n");
                Console.WriteLine("   ReadEnable:\n");
                Console.WriteLine("      - 1 Read latched values\n");
                Console.WriteLine("      - 0 Clear latched values\n");

            }
            else
            {
                bRetVal = false;
                retVal = 0;

                //2) Open
                PortID = XPac.uart_Open(args[0]);
                // A handle equal to -1 marks a failed open; the error text and code from
                // pac_GetLastError are then printed and Main returns -1 before any module call is
                // made.
                if (PortID == new IntPtr(-1))
                {
                    Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError().ToString() + "\n");
                    return -1;
                }

                //3) Verify the COM port to local or remote
                if (args[0].Substring(3, 1) == "1")
                {
                    // This branch runs when the fourth character of the connection string is "1",
                    // e.g. a string starting "COM1" gives Substring(3, 1) == "1". The connection
                    // string needs at least four characters or Substring throws. Here ReadEnable
                    // "1" reads the latch and any other value clears it.
                    if (args[4] == "1") //Read Latch
                    {
                        // Slot, total channel count and latch type are parsed with
                        // Convert.ToInt32, which throws on non-numeric text, so a bad argument
                        // ends the program with an exception rather than a printed error.
                        bRetVal = XPac.pac_ReadDILatch(PortID, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref retVal);
                        if (!bRetVal)
                        {
                            Console.WriteLine("Read DI latch's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        Console.WriteLine("DI latch value is " + retVal.ToString() + "\n");
                    }
                    else
                    {
                        // Clearing takes only the slot; the channel count and latch type arguments
                        // are not used on this path.
                        bRetVal = XPac.pac_ClearDILatch(PortID, Convert.ToInt32(args[1]));
                        if (!bRetVal)
                        {
                            Console.WriteLine("Clear latch Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                            return -1;
                        }
                        Console.WriteLine("Clear DI latch successfully.\n");
                    }
                }
                else //B. COM port is RS-485  (remote I/O)
                {
                    // On this path the address goes through XPac.PAC_REMOTE_IO before every call,
                    // and the latch is cleared before the first read.
                    bRetVal = XPac.pac_ClearDILatch(PortID, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])));

                    if (!bRetVal)
                    {
                        Console.WriteLine("Clear latch Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return -1;
                    }
                    bRetVal = XPac.pac_ReadDILatch(PortID, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref retVal);

                    //check the value
                    if (!bRetVal)
                    {
                        Console.WriteLine("Read DI latch's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return -1;
                    }
                    Console.WriteLine("DI latch value is " + retVal.ToString() + "\n");

                    Console.WriteLine("Please change the DI state and then\n");
                    Console.WriteLine("press '2' and Enter key to read DI latch value again\n");
                    // Console.Read returns one character at a time from line-buffered input, so
                    // this loop discards everything typed, including the Enter characters, until a
                    // '2' arrives. Typing "x" and Enter is consumed and the loop keeps waiting.
                    do
                    {
                    } while (Console.Read() != '2');

                    bRetVal = XPac.pac_ReadDILatch(PortID, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref retVal);

                    //check the value
                    if (!bRetVal)
                    {
                        Console.WriteLine("Read DI latch's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return -1;
                    }
                    Console.WriteLine("DI latch value is " + retVal.ToString() + "\n");

                    Console.WriteLine("Press '3' and Enter key to clear latch value\n");
                    // The line-break characters left after the '2' are read and discarded here as
                    // well, so only a '3' moves on to the clear.
                    do
                    {
                    } while (Console.Read() != '3');

                    bRetVal = XPac.pac_ClearDILatch(PortID, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])));
                    if (!bRetVal)
                    {
                        Console.WriteLine("Clear latch Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return -1;
                    }
                    Console.WriteLine("Clear DI latch successfully.\n");

                    // This read comes right after the clear, so the last printed value is the
                    // latch state just after clearing.
                    bRetVal = XPac.pac_ReadDILatch(PortID, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]), ref retVal);

                    //check the value
                    if (!bRetVal)
                    {
                        Console.WriteLine("Read DI latch's Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                        return -1;
                    }
                    Console.WriteLine("DI latch value is " + retVal.ToString() + "\n");
                }


                //4) Close
                bRetVal = XPac.uart_Close(PortID);
                // A failed close only prints the error; Main still reaches return 0.
                if (!bRetVal)
                {
                    Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + " . The error code is " + XPac.pac_GetLastError() + "\n");
                }
            }

            // 0 is returned both after the usage text and after a completed run, so the exit code
            // alone does not tell the two apart.
            return 0;
        }
    }
}
