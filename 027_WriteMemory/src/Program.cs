/*
 * Writes a command-line string into the controller's SRAM or EEPROM through the XPac library, then
 * reports the result. Arguments are address, value and memory type. The memory size is printed
 * first, then the value text is written as an ANSI string starting at the address. On failure the
 * library's error message and code are printed. EEPROM writes are wrapped in enable and disable
 * calls.
 */
using System;
using System.Linq;
using XPacNET;

namespace WriteMemory
{
    class Program
    {
        static void Main(string[] args)
        {
            // With fewer than three arguments, only usage is printed and no memory is touched. Any
            // arguments after the third are ignored.
            if (args.Count() < 3)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");

                Console.WriteLine("usage: WriteMemory  address   value   mem_type \n\n");

                Console.WriteLine("where\n");
                Console.WriteLine("   address:\n");
                Console.WriteLine("      - the memory address where write from.\n");
                Console.WriteLine("   value:\n");
                Console.WriteLine("      - the data to be written to the memory.\n");
                Console.WriteLine("   mem_type:\n");
                Console.WriteLine("      - 0   SRAM\n");
                Console.WriteLine("      - 1   EEPROM\n");
                return;
            }

            bool   ret;

            // Only 0 selects SRAM, and any other integer takes the EEPROM branch, not just 1. A
            // non-numeric mem_type makes Convert.ToInt32 throw.
            if(Convert.ToInt32(args[2]) == 0)
            {
                Console.WriteLine("The size of SRAM is " + XPac.pac_GetMemorySize(Convert.ToInt32(args[2])));
                // The address is parsed as an unsigned decimal. The length passed is
                // args[1].Length, which is the value's character count.
                ret = XPac.pac_WriteMemory(Convert.ToUInt32(args[0]), XPac.AnsiString(args[1]),
                            (uint)args[1].Length, Convert.ToInt32(args[2]) );

                if(ret == false)
                {
                    Console.WriteLine("Write SRAM failure!. " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                          " The error code is " + XPac.pac_GetLastError());
                    return;
                }

                Console.WriteLine("The write value is " + args[1]);        
            }
            else
            {
                Console.WriteLine("The size of EEPROM is " + XPac.pac_GetMemorySize(Convert.ToInt32(args[2])));
                // EEPROM is disabled again on both the failure return and the success path, so
                // neither exit leaves it enabled.
                XPac.pac_EnableEEPROM(true);
                ret = XPac.pac_WriteMemory(Convert.ToUInt32(args[0]),  XPac.AnsiString(args[1]),
                            (uint)args[1].Length, Convert.ToInt32(args[2]) );
                if(ret == false)
                {
                    Console.WriteLine("Write EEPROM failure!. " + XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) +
                          " The error code is " + XPac.pac_GetLastError());
                    XPac.pac_EnableEEPROM(false);
                    return;
                }

                XPac.pac_EnableEEPROM(false);
                Console.WriteLine("The write value is " + args[1]);
            }
        }
    }
}
