/*
 * Checks whether an I/O module is present at a slot or ID, either locally or over a serial port
 * opened from a connection string.
 */
using System;
using System.Linq;
using XPacNET;
 
// A example shows how to check if I-8K module exists;

namespace ModuleExists
{
    class Program
    {
	      
        static void Main(string[] args)
        {
          	
			// With fewer than two arguments, the program only prints the usage text.
			if (args.Count()<2)
      		{
     			Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
	  			Console.WriteLine("usage: ModuelExists  option...   Slot \n\n");
				Console.WriteLine("where\n");
				Console.WriteLine("   option:\n");
				Console.WriteLine("      0                  - the module is local.\n");
				Console.WriteLine("      ConnectionString   - the module is remote.\n");
				Console.WriteLine("                         - Specifies the COM port, baud rate,\n");
				Console.WriteLine("                           parity bits, data bits, and stop bits.\n\n");
				Console.WriteLine("   Slot:\n") ;
				Console.WriteLine("      - If the IO module is remote,\n");
				Console.WriteLine("        please input the module's ID.\n");
					
       		}
    	  	else 
     		{     		 
				// Only the first character is tested, so an option such as "01" also takes the
				// local path.
				if (args[0].Substring(0,1) == "0")
				{
					// Local checks pass IntPtr.Zero instead of a port handle, and Convert.ToByte
					// throws for a slot outside 0 to 255.
					if (XPac.pac_ModuleExists(IntPtr.Zero , Convert.ToByte(args[1])))
						Console.WriteLine("Module exists.\n");
					else
						Console.WriteLine("Module doesn't exist.\n");
				}
				else
				{
			 
					// The same handle is used for the query and then closed, whichever result is
					// printed.
					IntPtr iKeepPtr = XPac.uart_Open(args[0]);

					if (XPac.pac_ModuleExists(iKeepPtr, Convert.ToByte(args[1])))
						Console.WriteLine("Module exists.\n");
					else
						Console.WriteLine("Module doesn't exist.\n");

					XPac.uart_Close(iKeepPtr);
				}
			}
		}
	}
}
