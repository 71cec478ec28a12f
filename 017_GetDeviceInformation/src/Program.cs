using System;
using XPacNET;

namespace GetDeviceInformation
{
    /// <summary>
    /// Console entry point that prints the controller's identity values, one per line, each
    /// followed by a blank line because every string ends in "\n" on top of WriteLine's own line
    /// break.
    /// </summary>
    class Program
    {
        /// <summary>
        /// Args are ignored, and each value is read once through XPac with no checks or error
        /// handling.
        /// </summary>
        static void Main(string[] args)
        {
            Console.WriteLine("LANNOTRA (R) SDK Demo for XP-8000\n");
            Console.WriteLine("Device's information:\n");

            // Retrieve device's serial number
            Console.WriteLine("Serial number is " + XPac.pac_GetSerialNumber() + "\n");

            // Retrieve lib XPacSDK.so version
            Console.WriteLine("XPacSDK version is " + XPac.pac_GetXPacSDKVersion() + "\n");

            // Retrieve lib XPacNET.so version
            Console.WriteLine("XPacNET version is " + XPac.pac_GetXPacNETVersion() + "\n");

            // Retrieve backplane version
            Console.WriteLine("Backplane version is " + XPac.pac_GetBackplaneID() + "\n");

            // Retrieve rotary id
            Console.WriteLine("Rotary ID is " + XPac.pac_GetRotaryID() + "\n");


            // Retrieve dip switch
            Console.WriteLine("DIP Switch is " + XPac.pac_GetDIPSwitch() + "\n");

            // Retrieve slot count
            Console.WriteLine("Slot count is " + XPac.pac_GetSlotCount() + "\n");



        }

    

    }
}
