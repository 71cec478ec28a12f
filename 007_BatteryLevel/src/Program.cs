/*
 * Reports whether battery 1 or 2 is at high or low voltage. It parses the command-line argument,
 * checks that it is 1 or 2, then passes it to XPac.pac_GetBatteryLevel and prints the result.
 */
using System;
using XPacNET;

namespace BatteryLevel
{
    class Program
    {
        static void Main(string[] args)
        {
            int nRet;

            if (args.Length < 1)
            {
                Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n\n");
                Console.WriteLine("usage: BatteryLevel  nBattery \n\n");
                Console.WriteLine("where\n");
                Console.WriteLine("   nBattery:\n");
                Console.WriteLine("   1\t- first battery\n");
                Console.WriteLine("   2\t- second battery\n");
            }
            //check args
            else if ((Convert.ToInt32(args[0]) > 2) || (Convert.ToInt32(args[0]) < 1))
            {
                // Reached for any whole number outside 1..2. Text that is not a number makes
                // Convert.ToInt32 throw instead.
                Console.WriteLine("Parameter error!\n");
            }
            else
            {
                nRet = XPac.pac_GetBatteryLevel(Convert.ToInt32(args[0]));
                // Only a return of 1 counts as high; every other value is reported as low voltage.
                if (nRet == 1)
                    Console.WriteLine("Battery " + args[0] + " is high voltage.\n");
                else
                    Console.WriteLine("Battery " + args[0] + " is low voltage.\n");
            }

        }
    }
}
