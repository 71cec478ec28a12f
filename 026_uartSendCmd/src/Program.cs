/*
 * Opens the serial port named in the first argument, sends one "$..M" command and prints the
 * reply. When the character at index 3 of the connection string is "1", it switches to the slot
 * given by the second argument and sends "$00M". Otherwise the second argument becomes a two-digit
 * hex address in the command. The reply buffer is printed only after both the send and the close
 * succeed.
 */
using System;
using System.Linq;
using XPacNET;

namespace uart_SendCmd
{
    class Program
    {
        static void Main(string[] args)
        {
            // With fewer than two arguments only the usage text is shown, and any extra arguments
            // are ignored.
            if (args.Count() < 2)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("usage: uart_SendCmd  ConnectionString   Slot|Address \n\n");
                Console.WriteLine("where\n");
                Console.WriteLine("   ConnectionString:\n");
                Console.WriteLine("      - the COM port, baud rate,\n");
                Console.WriteLine("        parity bits, data bits, and stop bits.\n\n");
                Console.WriteLine("   Slot:\n");
                Console.WriteLine("      - number of slot for local modules\n");
                Console.WriteLine("   Address:\n");
                Console.WriteLine("      - number of slot for remote modules\n");
                return;
            }

            var bRet = false;
            var ReceiveBuffer = new byte[32];
            // fill ReceiveBuffer with zero to create a string succesfully.
            ReceiveBuffer.Initialize();

            var hCom = XPac.uart_Open(args[0]);

            // A handle equal to -1 marks a failed open.
            if (hCom == new IntPtr(-1))
            {
                Console.WriteLine("Open Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                return;
            }

            // For a connection string such as "COM1,9600,N,8,1", index 3 holds "1". A string
            // shorter than four characters makes Substring throw.
            if (args[0].Substring(3, 1) == "1")
            {
                // Convert.ToByte throws for text that is not a whole number from 0 to 255.
                XPac.pac_ChangeSlot(Convert.ToByte(args[1]));
               
                bRet = XPac.uart_SendCmd(hCom, XPac.AnsiString("$00M"), ReceiveBuffer);
            }
            else
            {
              
                // The address goes between "$" and "M" as two hex digits, so address 3 sends "$03M"
                // and address 26 sends "$1AM".
                bRet = XPac.uart_SendCmd(hCom, XPac.AnsiString("$" + Convert.ToInt32(args[1]).ToString("X2") + "M"), ReceiveBuffer);
            }

            if (!bRet)
            {
                Console.WriteLine("Send Cmd Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError());
                return;
            }
            // The port is closed here only after a successful send.
            bRet=XPac.uart_Close(hCom);
            if (!bRet)
            {
                Console.WriteLine("Close Error: " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + ". The error code is " + XPac.pac_GetLastError() + "\n");
                return;
            }
            else
            Console.WriteLine(XPac.WideString(ReceiveBuffer));
        }
      
    }
}
