/*
 * Runs the sample console programs against a device file made by Demo.Device, then checks the text
 * they print or the file itself. Each XPacNET call reads that file and writes back its changes, so
 * one Run's writes are what the next Run reads. Within one test, the runs that share a device must
 * keep their order. The expected numbers follow from the stub's masking and latch rules.
 */
using System.IO;
using System.Linq;
using Xunit;

namespace ConsoleTests
{
    public class ConsoleProgramTests
    {
        [Fact]
        public void ReadDICNT_ReadsAndClearsLocalAndRemoteCounters()
        {
            // Channel 1 of the list 7,9 holds 9. The expected text shows a last argument of 1
            // reading and 0 clearing.
            string device = Demo.Device("slot1.name=87082\nslot1.cnt=7,9\nremote3.name=7080\nremote3.cnt=4\n");
            Assert.Contains("DI counter value is 9", Demo.Run(device, "005_pacReadDICNT/pac_ReadDICNT", "COM1,115200", "1", "1", "2", "1"));
            Assert.Contains("Clear DI count successfully.", Demo.Run(device, "005_pacReadDICNT/pac_ReadDICNT", "COM1,115200", "1", "1", "2", "0"));
            Assert.Contains("DI counter value is 0", Demo.Run(device, "005_pacReadDICNT/pac_ReadDICNT", "COM1,115200", "1", "1", "2", "1"));
            // Over COM2 the same program reaches the remote module at address 3, whose single
            // counter is channel 0.
            Assert.Contains("DI counter value is 4", Demo.Run(device, "005_pacReadDICNT/pac_ReadDICNT", "COM2,9600", "3", "0", "2", "1"));
            Assert.Contains("Clear DI count successfully.", Demo.Run(device, "005_pacReadDICNT/pac_ReadDICNT", "COM2,9600", "3", "0", "2", "0"));
            // Clearing rewrites the whole list with the cleared channel set to "0", so a one-value
            // list becomes exactly this line.
            Assert.Contains("remote3.cnt=0", File.ReadAllText(device));
        }

        [Fact]
        public void BatteryLevel_TellsHighFromLowAndRefusesOtherBatteries()
        {
            // A level of 1 is expected as high and 0 as low. Battery 3 is neither, and
            // pac_GetBatteryLevel refuses it.
            string device = Demo.Device("battery1=1\nbattery2=0\n");
            Assert.Contains("Battery 1 is high voltage.", Demo.Run(device, "007_BatteryLevel/BatteryLevel", "1"));
            Assert.Contains("Battery 2 is low voltage.", Demo.Run(device, "007_BatteryLevel/BatteryLevel", "2"));
            Assert.Contains("Parameter error!", Demo.Run(device, "007_BatteryLevel/BatteryLevel", "3"));
        }

        [Fact]
        public void ReadDI_ReadsLocal8KModuleAndRemoteModuleMaskedToTheChannels()
        {
            // 29 is binary 11101, and masking to 4 channels (mask 15) leaves 1101, or 13. The
            // remote value 3 already fits in 8 channels and reads as 3.
            string device = Demo.Device("slot2.name=8051\nslot2.di=29\nremote1.name=7050\nremote1.di=3\n");
            Assert.Contains("The DI's Value is 13", Demo.Run(device, "012_pacReadDI/pac_ReadDI", "0", "2", "4"));
            Assert.Contains("The DI's Value is 3", Demo.Run(device, "012_pacReadDI/pac_ReadDI", "COM2,9600", "1", "8"));
        }

        [Fact]
        public void ReadAI_ReadsOneChannel()
        {
            // Channel 1 of 1.5,-2.25 is -2.25. Eight is accepted as the total because the channel
            // only has to lie below both the total and the list length.
            string device = Demo.Device("slot2.name=87017\nslot2.ai=1.5,-2.25\n");
            Assert.Contains("The AI's value is -2.25", Demo.Run(device, "013_pacReadAI/pac_ReadAI", "COM1,115200", "2", "1", "8"));
        }

        [Fact]
        public void WriteAO_WritesTheValueThatReadAOReads()
        {
            // The write changes only channel 2, so channel 1 must still read its starting 0.
            string device = Demo.Device("slot3.name=87024\nslot3.ao=0,0,0,0\n");
            Demo.Run(device, "021_pacWriteAO/pac_WriteAO", "COM1,115200", "3", "2", "4", "3.75");
            Assert.Contains("The AO's value is 3.75", Demo.Run(device, "014_pacReadAO/pac_ReadAO", "COM1,115200", "3", "2", "4"));
            Assert.Contains("The AO's value is 0", Demo.Run(device, "014_pacReadAO/pac_ReadAO", "COM1,115200", "3", "1", "4"));
        }

        [Fact]
        public void GetDeviceInformation_PrintsTheController()
        {
            // The slot count is not in the given text, yet 7 is expected.
            string output = Demo.Run(Demo.Device("serial=AB-12\nsdk_version=2.1\nnet_version=3.4\nbackplane=1.05\nrotary=6\ndip=165\n"),
                "017_GetDeviceInformation/GetDeviceInformation");
            foreach (string line in new[] { "Serial number is AB-12", "XPacSDK version is 2.1", "XPacNET version is 3.4",
                "Backplane version is 1.05", "Rotary ID is 6", "DIP Switch is 165", "Slot count is 7" })
                Assert.Contains(line, output);
        }

        [Fact]
        public void ModuleExists_AsksLocalSlotsAndRemoteAddresses()
        {
            // slot2 and remote1 have no name key, so Find reports no module for them.
            string device = Demo.Device("slot1.name=8055\nremote2.name=7017\n");
            Assert.Contains("Module exists.", Demo.Run(device, "018_ModuleExists/ModuleExists", "0", "1"));
            Assert.Contains("Module doesn't exist.", Demo.Run(device, "018_ModuleExists/ModuleExists", "0", "2"));
            // A COM2 handle makes pac_ModuleExists look up a remote address rather than a slot.
            Assert.Contains("Module exists.", Demo.Run(device, "018_ModuleExists/ModuleExists", "COM2,9600", "2"));
            Assert.Contains("Module doesn't exist.", Demo.Run(device, "018_ModuleExists/ModuleExists", "COM2,9600", "1"));
        }

        [Fact]
        public void ReadCNT_ReadsAndClearsACounter()
        {
            // Channel 1 holds 40. Clearing it must leave channel 0 at 12, since a clear writes one
            // channel only.
            string device = Demo.Device("slot5.name=87082\nslot5.cnt=12,40\n");
            Assert.Contains("Counter value is 40", Demo.Run(device, "019_pacReadCNT/pac_ReadCNT", "COM1,115200", "5", "1", "1"));
            Assert.Contains("Clear counter values successfully.", Demo.Run(device, "019_pacReadCNT/pac_ReadCNT", "COM1,115200", "5", "1", "0"));
            Assert.Contains("Counter value is 0", Demo.Run(device, "019_pacReadCNT/pac_ReadCNT", "COM1,115200", "5", "1", "1"));
            Assert.Contains("Counter value is 12", Demo.Run(device, "019_pacReadCNT/pac_ReadCNT", "COM1,115200", "5", "0", "1"));
        }

        [Fact]
        public void ReadDILatch_LocalReadLatchesHighBitsUntilCleared()
        {
            // Latch type 1 is the high latch. The first read ORs di 5 into an empty latch, giving
            // 5.
            string device = Demo.Device("slot1.name=87051\nslot1.di=5\n");
            Assert.Contains("DI latch value is 5", Demo.Run(device, "020_pacReadDILatch/pac_ReadDILatch", "COM1,115200", "1", "8", "1", "1"));
            // Lowering the input to 2 checks that the latch keeps the earlier bits: 5 | 2 = 7.
            File.WriteAllText(device, File.ReadAllText(device).Replace("slot1.di=5", "slot1.di=2"));
            Assert.Contains("DI latch value is 7", Demo.Run(device, "020_pacReadDILatch/pac_ReadDILatch", "COM1,115200", "1", "8", "1", "1"));
            Assert.Contains("Clear DI latch successfully.", Demo.Run(device, "020_pacReadDILatch/pac_ReadDILatch", "COM1,115200", "1", "8", "1", "0"));
            // After the clear both latches are 0, so the read latches only the current di of 2.
            Assert.Contains("DI latch value is 2", Demo.Run(device, "020_pacReadDILatch/pac_ReadDILatch", "COM1,115200", "1", "8", "1", "1"));
            // Without the last argument the program is expected to print its usage.
            Assert.Contains("usage: ", Demo.Run(device, "020_pacReadDILatch/pac_ReadDILatch", "COM1,115200", "1", "8", "1"));
        }

        [Fact]
        public void ReadDILatch_RemoteSequenceWaitsForTwoThenThree()
        {
            // Latch type 0 over 4 channels latches the low bits: ~3 & 15 = 12.
            string device = Demo.Device("remote1.name=7050\nremote1.di=3\n");
            using (var process = Demo.Start(device, "020_pacReadDILatch/pac_ReadDILatch", "COM2,9600", "1", "4", "0", "1"))
            {
                var output = process.StandardOutput;
                Assert.Equal("DI latch value is 12", output.ReadLine());
                while (!output.ReadLine().Contains("press '2'")) { }
                // With di 1 the low bits become ~1 & 15 = 14, and ORed into the latched 12 they
                // give 14.
                File.WriteAllText(device, File.ReadAllText(device).Replace("remote1.di=3", "remote1.di=1"));
                // An unrelated line x goes first. The next non-empty output must still be the
                // value read after 2.
                process.StandardInput.WriteLine("x");
                process.StandardInput.WriteLine("2");
                string line;
                // Blank lines between prompts and results are skipped. At end of output ReadLine
                // gives null, which also ends the loop.
                while ((line = output.ReadLine()) == "") { }
                Assert.Equal("DI latch value is 14", line);
                // Sending 3 is expected to clear and then read again. The latch refills with 14
                // because di is still 1, and the output must end with that line and a blank line.
                process.StandardInput.WriteLine("3");
                string rest = output.ReadToEnd();
                process.WaitForExit();
                Assert.Contains("Clear DI latch successfully.", rest);
                Assert.EndsWith("DI latch value is 14\n\n", rest);
            }
        }

        [Fact]
        public void WriteDO_AndWriteDOBit_SetWhatReadDOReads()
        {
            // The remote module and local slot 1 start with different do values, so each write can
            // be told apart.
            string device = Demo.Device("remote1.name=7050\nremote1.do=0\nslot1.name=8055\nslot1.do=1\n");
            // 300 is binary 100101100, and masking to 8 channels drops bit 8: 300 & 255 = 44.
            Demo.Run(device, "022_pacWriteDO/pac_WriteDO", "COM2,9600", "1", "8", "300");
            Assert.Contains("The DO's value is 44", Demo.Run(device, "024_ReadDO7K87K/ReadDO7K87K", "COM2,9600", "1", "8"));
            // Port "0" and COM1 both reach local slot 1. Setting channel 3 turns do 1 into 1 | 8 =
            // 9.
            Demo.Run(device, "023_pacWriteDOBit/pac_WriteDOBit", "0", "1", "8", "3", "1");
            Assert.Contains("The DO's value is 9", Demo.Run(device, "024_ReadDO7K87K/ReadDO7K87K", "COM1,9600", "1", "8"));
            // Clearing channel 0 turns 9 into 8.
            Demo.Run(device, "023_pacWriteDOBit/pac_WriteDOBit", "COM1,9600", "1", "8", "0", "0");
            Assert.Contains("The DO's value is 8", Demo.Run(device, "024_ReadDO7K87K/ReadDO7K87K", "COM1,9600", "1", "8"));
        }

        [Fact]
        public void WriteMemory_WritesSramAndEepromThatReadMemoryReadsBack()
        {
            // 64 hex digits make 32 bytes of SRAM and 32 make 16 of EEPROM, and these are the
            // sizes the reads print. The EEPROM write succeeds only if the program enables it,
            // because the stub locks it otherwise.
            string device = Demo.Device("sram=" + new string('0', 64) + "\neeprom=" + new string('0', 32) + "\n");
            Assert.Contains("The write value is Hello", Demo.Run(device, "027_WriteMemory/WriteMemory", "10", "Hello", "0"));
            Assert.Contains("The write value is World", Demo.Run(device, "027_WriteMemory/WriteMemory", "3", "World", "1"));
            Assert.Equal("The size of SRAM is 32\nHello", Demo.Run(device, "025_ReadMemory/ReadMemory", "10", "5", "0"));
            Assert.Equal("The size of EEPROM is 16\nWorld", Demo.Run(device, "025_ReadMemory/ReadMemory", "3", "5", "1"));
            // 4100 bytes of 0x41 are expected back as 4100 'A' characters after the size line.
            string large = Demo.Device("sram=" + string.Concat(Enumerable.Repeat("41", 4100)) + "\n");
            Assert.Equal("The size of SRAM is 4100\n" + new string('A', 4100), Demo.Run(large, "025_ReadMemory/ReadMemory", "0", "4100", "0"));
        }

        [Fact]
        public void MemoryPastItsSizeFailsWithAnError()
        {
            // The end of each request lies past the memory: 14 + 5 = 19 > 16 bytes of EEPROM, and
            // 30 + 5 = 35 > 32 bytes of SRAM. Both fail with ErrMemoryRange.
            string device = Demo.Device("sram=" + new string('0', 64) + "\neeprom=" + new string('0', 32) + "\n");
            Assert.Contains("Write EEPROM failure!. The memory address is out of range", Demo.Run(device, "027_WriteMemory/WriteMemory", "14", "World", "1"));
            Assert.Contains("Read SRAM failure!. The memory address is out of range", Demo.Run(device, "025_ReadMemory/ReadMemory", "30", "5", "0"));
        }

        [Fact]
        public void UartSendCmd_AnswersTheModuleNameFromASlotAndFromAnAddress()
        {
            // On COM1 the answer uses address 00 and the module in the chosen slot. On another
            // port the decimal argument becomes a hex address, so 26 is answered as 1A.
            string device = Demo.Device("slot2.name=87017\nremote1.name=7050\nremote26.name=7060\n");
            Assert.Contains("!0087017", Demo.Run(device, "026_uartSendCmd/uart_SendCmd", "COM1,115200", "2"));
            Assert.Contains("!017050", Demo.Run(device, "026_uartSendCmd/uart_SendCmd", "COM2,9600", "1"));
            Assert.Contains("!1A7060", Demo.Run(device, "026_uartSendCmd/uart_SendCmd", "COM2,9600", "26"));
            // Slot 3 has no module, so no answer comes.
            Assert.Contains("Send Cmd Error: No answer to the command", Demo.Run(device, "026_uartSendCmd/uart_SendCmd", "COM1,115200", "3"));
        }

        [Theory]
        [InlineData("005_pacReadDICNT/pac_ReadDICNT")]
        [InlineData("007_BatteryLevel/BatteryLevel")]
        [InlineData("012_pacReadDI/pac_ReadDI")]
        [InlineData("013_pacReadAI/pac_ReadAI")]
        [InlineData("014_pacReadAO/pac_ReadAO")]
        [InlineData("018_ModuleExists/ModuleExists")]
        [InlineData("019_pacReadCNT/pac_ReadCNT")]
        [InlineData("020_pacReadDILatch/pac_ReadDILatch")]
        [InlineData("021_pacWriteAO/pac_WriteAO")]
        [InlineData("022_pacWriteDO/pac_WriteDO")]
        [InlineData("023_pacWriteDOBit/pac_WriteDOBit")]
        [InlineData("024_ReadDO7K87K/ReadDO7K87K")]
        [InlineData("025_ReadMemory/ReadMemory")]
        [InlineData("026_uartSendCmd/uart_SendCmd")]
        [InlineData("027_WriteMemory/WriteMemory")]
        public void MissingArguments_PrintUsage(string program)
        {
            // Each program is given no arguments at all and must print its usage.
            Assert.Contains("usage: ", Demo.Run(Demo.Device(""), program));
        }

        [Fact]
        public void PortTheControllerLacks_GivesTheOpenError()
        {
            // uart_Open refuses a COM number above the device's com_ports value with error 1.
            Assert.Contains("Open Error: The port is not opened. The error code is 1",
                Demo.Run(Demo.Device(""), "013_pacReadAI/pac_ReadAI", "COM9,9600", "1", "0", "8"));
        }

        [Fact]
        public void ReadFromAnEmptySlotOrAPastChannel_GivesTheReadError()
        {
            // Slot 4 has no module (error 3). On slot 2, channel 2 is not below the total of 2
            // (error 4).
            string device = Demo.Device("slot2.name=87017\nslot2.ai=1.5,-2.25\n");
            Assert.Contains("Read AI's Error: No module at that slot or address. The error code is 3",
                Demo.Run(device, "013_pacReadAI/pac_ReadAI", "COM1,115200", "4", "0", "8"));
            Assert.Contains("Read AI's Error: The channel is out of range. The error code is 4",
                Demo.Run(device, "013_pacReadAI/pac_ReadAI", "COM1,115200", "2", "2", "2"));
        }
    }
}
