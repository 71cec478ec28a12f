/*
 * Reads one analog output value from a serial-connected I/O module, as given by command-line
 * arguments, and prints it. With fewer than four arguments it prints usage text only. Otherwise it
 * opens the port named by the first argument, reads the channel, prints the value or the library's
 * error text, and then closes the port.
 */
using System;
using System.Linq;
using XPacNET;

namespace pac_ReadAO
 {
   class Program
   {
      static void Main(string[] args)
      {
         bool stts;
         float value=0;
         IntPtr uart_No;
         
         // Fewer than four arguments means no port is opened and nothing is read.
         if(args.Count() < 4)
         {
           Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
           Console.WriteLine("This demo is only for 87K and 7K modules.\n");
           Console.WriteLine("usage: pac_ReadAO  ConnectionString   Slot|Address   iChannel   iAO_TotalCh \n\n");
           Console.WriteLine("where\n");
           Console.WriteLine("   ConnectionString:\n");
           Console.WriteLine("      -the COM port, baud rate, parity bits,\n");
           Console.WriteLine("       data bits, and stop bits.\n\n");
           Console.WriteLine("   Slot:\n");
           Console.WriteLine("      - number of slot for local modules\n");
           Console.WriteLine("   Address:\n");
           Console.WriteLine("      - number of slot for remote modules\n");
           Console.WriteLine("   iChannel:\n");
           Console.WriteLine("      - AO value read from the channel\n");              
           Console.WriteLine("   iAO_TotalCh:\n");
           Console.WriteLine("      - number of AO's channel\n");
         }
         
         else
         {
           uart_No = XPac.uart_Open(args[0]);
           // A handle of -1 marks a failed open; the reason comes from pac_GetLastError.
           if (uart_No == new IntPtr(-1))
           {
             Console.WriteLine("Open Error: " +
             XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
             ". The error code is " + XPac.pac_GetLastError().ToString() +
             "\n");
           }
           else
           {
            // The fourth character of the connection string picks the addressing. For example,
            // "COM1,..." passes the slot number as is, while "COM2,..." wraps it with
            // PAC_REMOTE_IO as a remote address.
            if (args[0].Substring(3, 1) == "1")
               stts = XPac.pac_ReadAO(uart_No, Convert.ToInt32(args[1]), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]),  ref value);
            else
               stts = XPac.pac_ReadAO(uart_No, XPac.PAC_REMOTE_IO(Convert.ToInt32(args[1])), Convert.ToInt32(args[2]), Convert.ToInt32(args[3]),  ref value);      
            
             if (stts != true)
             {
               Console.WriteLine("Read AO's Error: " +
                 XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                 ". The error code is " + XPac.pac_GetLastError().ToString() +
                                  "\n");
               // Ends the program here, so the close step below is reached only after a successful
               // read.
               return;
             }
             else
             {
               // value was filled through the ref argument of pac_ReadAO.
               Console.WriteLine("The AO's value is " + value.ToString() + "\n");
             }

             // A close failure is only reported; the program ends either way.
             stts = XPac.uart_Close(uart_No);
             if (stts != true)
             {
               Console.WriteLine("Close Error: " +
                 XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                 ". The error code is " + XPac.pac_GetLastError().ToString() +
                                  "\n");
             }
          }
       }
      }
   }
 }
