/*
 * Reads a block of memory chosen on the command line and prints it as characters. The arguments
 * are address, length and memory type. Type 0 takes the SRAM branch and any other value takes the
 * EEPROM branch. Each branch prints the memory size, then calls pac_ReadMemory to fill the buffer.
 * On failure it prints the error message and code and returns. With fewer than three arguments it
 * prints a usage text instead.
 */
using System;
using System.Linq;
using XPacNET;

namespace ReadMemory
{
    class Program
    {
        static void Main(string[] args)
        {
            byte[] buffer;
            bool ret;
            // Any arguments after the third are ignored.
            if (args.Count() >= 3)
            {
                // The buffer holds exactly the requested length, which pac_ReadMemory fills; a
                // negative length throws here.
                buffer = new byte[Convert.ToUInt32(args[1])];
                buffer.Initialize();

                // Any nonzero type, for example 1 or 7, goes to the EEPROM branch, and the same
                // raw value is passed on as the memory type.
                if (Convert.ToInt32(args[2]) == 0)
                {
                    Console.WriteLine("The size of SRAM is " + XPac.pac_GetMemorySize(Convert.ToInt32(args[2])));
                    ret = XPac.pac_ReadMemory(Convert.ToUInt32(args[0]), buffer, Convert.ToUInt32(args[1]), Convert.ToInt32(args[2]));
                    if (!ret)
                    {
                        // pac_GetLastError is called twice, once to look up the message and once
                        // to print the numeric code.
                        Console.WriteLine("Read SRAM failure!. " +
                            XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + " The error code is " + XPac.pac_GetLastError());
                        return;
                    }
                }
                else
                {
                    Console.WriteLine("The size of EEPROM is " + XPac.pac_GetMemorySize(Convert.ToInt32(args[2])));
                    ret = XPac.pac_ReadMemory(Convert.ToUInt32(args[0]), buffer, Convert.ToUInt32(args[1]), Convert.ToInt32(args[2]));
                    if (!ret)
                    {
                        Console.WriteLine("Read EEPROM failure!. " +
                            XPac.pac_GetErrorMessage(XPac.pac_GetLastError()) + " The error code is " + XPac.pac_GetLastError());
                        return;
                    }
                }

                // The copy length comes from args[1], the same length the buffer was made with.
                char[] chars = new char[Convert.ToInt32(args[1])];
                for (int index = 0; index < Convert.ToInt32(args[1]); index++)
                {
                    // Each byte becomes the char with the same code, so 0x41 prints as 'A'; no
                    // text encoding is applied.
                    chars[index] = (char)buffer[index];
                }

                Console.Write(chars);

            }
            else
            {
                // Reached only when fewer than three arguments are given.
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("usage: ReadMemory  address   dwLength   mem_type \n\n");
                Console.WriteLine("where\n");
                Console.WriteLine("   address:\n");
                Console.WriteLine("      - the memory address where read from.\n");
                Console.WriteLine("   dwLength:\n");
                Console.WriteLine("      - number of characters to be read.\n");
                Console.WriteLine("   mem_type:\n");
                Console.WriteLine("      - 0   SRAM\n");
                Console.WriteLine("      - 1   EEPROM\n");

            }

            return;
        }

    }
 }
