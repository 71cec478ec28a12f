// Stand-in for the XP-8000 controller's .NET library XPacNET, which can't be had here, and
// behind it for the controller and its I/O modules. The library side (strings, port handles,
// errors, the $AAM command) works for real; the device is a plain simulation kept in one
// key=value text file: the path in XPAC_DEVICE, else xpac-device.txt in the temp folder.
// The file is read at each call and written after each change, so a user sets the inputs by
// editing it, and one program's write is the next program's read.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;

namespace XPacNET
{
    public static class XPac
    {
        const int RemoteMark = 0x1000;

        const uint ErrPortNotOpened = 1, ErrBadHandle = 2, ErrNoModule = 3, ErrChannel = 4,
            ErrNoAnswer = 5, ErrMemoryRange = 6, ErrEepromLocked = 7, ErrBadArgument = 8;

        static readonly string[] Messages =
        {
            "No error", "The port is not opened", "The handle is not an open port",
            "No module at that slot or address", "The channel is out of range",
            "No answer to the command", "The memory address is out of range",
            "The EEPROM is not write-enabled", "Bad argument"
        };

        const string DefaultModules = @"slot1.name=8055
slot1.di=5
slot1.do=0
slot1.cnt=0,0,0,0,0,0,0,0
slot2.name=87017
slot2.ai=1.5,-2.25,0,0,0,0,0,0
slot3.name=87024
slot3.ao=0,0,0,0
slot5.name=87082
slot5.di=0
slot5.cnt=12,0
remote1.name=7050
remote1.di=3
remote1.do=0
remote1.cnt=0,0,0,0,0,0,0
remote2.name=7017
remote2.ai=0.5,0,0,0,0,0,0,0
";

        static uint lastError;
        static readonly Dictionary<IntPtr, int> openPorts = new Dictionary<IntPtr, int>();
        static int nextHandle = 0x100;
        static byte selectedSlot;
        static bool eepromEnabled;
        static Timer watchDog;
        static long watchDogMilliseconds;

        static string DevicePath
        {
            get { return Environment.GetEnvironmentVariable("XPAC_DEVICE") ?? Path.Combine(Path.GetTempPath(), "xpac-device.txt"); }
        }

        static List<string> Load()
        {
            if (!File.Exists(DevicePath))
                File.WriteAllText(DevicePath,
                    "# Simulated XP-8000 controller of the XPacNET stand-in. Modules: slotN (1 to slots) and\n" +
                    "# remoteN (decimal address); di, do and the latches are bit masks, ai and ao volts per channel.\n" +
                    "serial=SIM-XP8000-0001\nsdk_version=1.0.0 stand-in\nnet_version=1.0.0 stand-in\nbackplane=1.00\n" +
                    "rotary=0\ndip=0\nslots=7\nbattery1=1\nbattery2=1\ncom_ports=4\n" +
                    "sram=" + new string('0', 512) + "\neeprom=" + new string('0', 256) + "\n" + DefaultModules);
            return File.ReadAllLines(DevicePath).ToList();
        }

        static string Get(List<string> device, string key)
        {
            var line = device.FirstOrDefault(l => l.StartsWith(key + "="));
            return line == null ? null : line.Substring(key.Length + 1).Trim();
        }

        static void Set(List<string> device, string key, string value)
        {
            int index = device.FindIndex(l => l.StartsWith(key + "="));
            if (index < 0)
                device.Add(key + "=" + value);
            else
                device[index] = key + "=" + value;
            File.WriteAllLines(DevicePath, device);
        }

        static uint Number(List<string> device, string key)
        {
            uint value;
            uint.TryParse(Get(device, key), out value);
            return value;
        }

        static bool Fail(uint error)
        {
            lastError = error;
            return false;
        }

        // The key prefix of the module in a local slot or at a remote address, or null when none is there.
        static string Find(List<string> device, bool remote, int number)
        {
            string prefix = (remote ? "remote" : "slot") + number;
            if ((!remote && (number < 1 || number > Number(device, "slots"))) || string.IsNullOrEmpty(Get(device, prefix + ".name")))
            {
                lastError = ErrNoModule;
                return null;
            }
            return prefix;
        }

        // The module that an I/O call names: a local slot, or a remote address marked by PAC_REMOTE_IO.
        static string Module(List<string> device, IntPtr hPort, int slot)
        {
            bool remote = (slot & RemoteMark) != 0;
            if (hPort != IntPtr.Zero && !openPorts.ContainsKey(hPort))
                Fail(ErrBadHandle);
            else if (remote && hPort == IntPtr.Zero)
                Fail(ErrPortNotOpened);
            else
                return Find(device, remote, slot & ~RemoteMark);
            return null;
        }

        static uint Mask(int total)
        {
            return total >= 32 ? uint.MaxValue : (1u << total) - 1;
        }

        // Reads the bits of a module's key (di, do, ...) masked to the total channel count, or fails.
        static bool Bits(IntPtr hPort, int slot, string key, int total, out List<string> device, out string module, out uint value)
        {
            device = Load();
            module = Module(device, hPort, slot);
            value = module == null ? 0 : Number(device, module + key) & Mask(total);
            if (module != null && (total < 1 || total > 32))
                return Fail(ErrBadArgument);
            return module != null;
        }

        // Reads one channel of a per-channel list (ai, ao, cnt), or writes it when value is given.
        static string Channel(IntPtr hPort, int slot, string key, int channel, int total, string value = null)
        {
            var device = Load();
            string module = Module(device, hPort, slot);
            if (module == null)
                return null;
            var values = (Get(device, module + key) ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries);
            if (channel < 0 || channel >= total || channel >= values.Length)
            {
                Fail(ErrChannel);
                return null;
            }
            if (value != null)
            {
                values[channel] = value;
                Set(device, module + key, string.Join(",", values));
            }
            return values[channel];
        }

        static float Volts(string text)
        {
            return float.Parse(text, CultureInfo.InvariantCulture);
        }

        // The signed code of a reading over the +-10 V range.
        static int Code(string text)
        {
            return (int)Math.Round(Volts(text) / 10 * 0x7FFF);
        }

        static byte[] Memory(List<string> device, int mem_type)
        {
            if (mem_type != 0 && mem_type != 1)
            {
                Fail(ErrBadArgument);
                return null;
            }
            string hex = Get(device, mem_type == 0 ? "sram" : "eeprom") ?? "";
            return Enumerable.Range(0, hex.Length / 2).Select(i => Convert.ToByte(hex.Substring(2 * i, 2), 16)).ToArray();
        }

        public static byte[] AnsiString(string text)
        {
            return Encoding.ASCII.GetBytes(text + "\0");
        }

        public static string WideString(byte[] bytes)
        {
            int end = Array.IndexOf(bytes, (byte)0);
            return Encoding.ASCII.GetString(bytes, 0, end < 0 ? bytes.Length : end);
        }

        public static int PAC_REMOTE_IO(int address)
        {
            return address | RemoteMark;
        }

        public static uint pac_GetLastError()
        {
            return lastError;
        }

        public static string pac_GetErrorMessage(uint errorCode)
        {
            return errorCode < Messages.Length ? Messages[errorCode] : "Unknown error";
        }

        public static IntPtr uart_Open(string ConnectionString)
        {
            int port = 1, baud;
            var parts = ConnectionString.Split(',');
            if (ConnectionString != "" && (!parts[0].StartsWith("COM") || !int.TryParse(parts[0].Substring(3), out port)
                || parts.Length < 2 || !int.TryParse(parts[1], out baud)))
                Fail(ErrBadArgument);
            else if (port < 1 || port > Number(Load(), "com_ports"))
                Fail(ErrPortNotOpened);
            else
            {
                var handle = new IntPtr(nextHandle++);
                openPorts[handle] = port;
                return handle;
            }
            return new IntPtr(-1);
        }

        public static bool uart_Close(IntPtr hPort)
        {
            return openPorts.Remove(hPort) || Fail(ErrBadHandle);
        }

        public static void pac_ChangeSlot(byte slotNo)
        {
            selectedSlot = slotNo;
        }

        // Answers "$AAM" with "!AA" and the module's name: on the local bus (COM1) the module in the
        // slot chosen by pac_ChangeSlot as address 00, on another port the remote module at hex AA.
        public static bool uart_SendCmd(IntPtr hPort, byte[] cmd, byte[] szResult)
        {
            int port, address;
            if (!openPorts.TryGetValue(hPort, out port))
                return Fail(ErrBadHandle);
            string command = WideString(cmd);
            // Only a four-character $AAM command gets an answer in this stub, and any other
            // command fails with ErrNoAnswer, whereas the real uart_SendCmd sends whatever command
            // it is given out of the port and returns the module's reply.
            if (command.Length != 4 || command[0] != '$' || command[3] != 'M'
                || !int.TryParse(command.Substring(1, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, out address)
                || (port == 1 && address != 0))
                return Fail(ErrNoAnswer);
            var device = Load();
            string module = port == 1 ? Find(device, false, selectedSlot) : Find(device, true, address);
            if (module == null)
                return Fail(ErrNoAnswer);
            byte[] answer = AnsiString("!" + command.Substring(1, 2) + Get(device, module + ".name"));
            if (answer.Length > szResult.Length)
                return Fail(ErrBadArgument);
            answer.CopyTo(szResult, 0);
            return true;
        }

        public static string pac_GetSerialNumber()
        {
            return Get(Load(), "serial");
        }

        public static string pac_GetXPacSDKVersion()
        {
            return Get(Load(), "sdk_version");
        }

        public static string pac_GetXPacNETVersion()
        {
            return Get(Load(), "net_version");
        }

        public static string pac_GetBackplaneID()
        {
            return Get(Load(), "backplane");
        }

        public static int pac_GetRotaryID()
        {
            return (int)Number(Load(), "rotary");
        }

        public static int pac_GetDIPSwitch()
        {
            return (int)Number(Load(), "dip");
        }

        public static int pac_GetSlotCount()
        {
            return (int)Number(Load(), "slots");
        }

        public static int pac_GetBatteryLevel(int nBattery)
        {
            if (nBattery != 1 && nBattery != 2)
            {
                Fail(ErrBadArgument);
                return -1;
            }
            return (int)Number(Load(), "battery" + nBattery);
        }

        // A zero or local-bus handle asks a local slot, another port's handle a remote address.
        public static bool pac_ModuleExists(IntPtr hPort, byte slot)
        {
            int port = 1;
            if (hPort != IntPtr.Zero && !openPorts.TryGetValue(hPort, out port))
                return Fail(ErrBadHandle);
            return Find(Load(), port != 1, slot) != null;
        }

        // Answers 0xFF for a serial 87K module, whose name is then asked with $00M; else gives the name.
        public static int pac_GetModuleName(byte slot, ref string strName)
        {
            var device = Load();
            string module = Find(device, false, slot);
            if (module == null)
                return -1;
            string name = Get(device, module + ".name");
            if (name.StartsWith("87"))
                return 0xFF;
            strName = name;
            return 0;
        }

        public static bool pac_ReadDI(IntPtr hPort, int slot, int iDI_TotalCh, ref uint lDI_Value)
        {
            List<string> device;
            string module;
            return Bits(hPort, slot, ".di", iDI_TotalCh, out device, out module, out lDI_Value);
        }

        public static bool pac_ReadDO(IntPtr hPort, int slot, int iDO_TotalCh, ref uint lDO_Value)
        {
            List<string> device;
            string module;
            return Bits(hPort, slot, ".do", iDO_TotalCh, out device, out module, out lDO_Value);
        }

        public static bool pac_ReadDIO(IntPtr hPort, int slot, int iDI_TotalCh, int iDO_TotalCh, ref uint lDI_Value, ref uint lDO_Value)
        {
            return pac_ReadDI(hPort, slot, iDI_TotalCh, ref lDI_Value) && pac_ReadDO(hPort, slot, iDO_TotalCh, ref lDO_Value);
        }

        public static bool pac_WriteDO(IntPtr hPort, int slot, int iDO_TotalCh, uint lDO_Value)
        {
            List<string> device;
            string module;
            uint old;
            if (!Bits(hPort, slot, ".do", iDO_TotalCh, out device, out module, out old))
                return false;
            Set(device, module + ".do", (lDO_Value & Mask(iDO_TotalCh)).ToString());
            return true;
        }

        public static bool pac_WriteDOBit(IntPtr hPort, int slot, int iDO_TotalCh, int iChannel, int iBitValue)
        {
            List<string> device;
            string module;
            uint value;
            if (!Bits(hPort, slot, ".do", iDO_TotalCh, out device, out module, out value))
                return false;
            if (iChannel < 0 || iChannel >= iDO_TotalCh)
                return Fail(ErrChannel);
            value = iBitValue != 0 ? value | (1u << iChannel) : value & ~(1u << iChannel);
            Set(device, module + ".do", value.ToString());
            return true;
        }

        // Each read adds the DI bits that are high to the high latch and those that are low to the low latch.
        public static bool pac_ReadDILatch(IntPtr hPort, int slot, int iDI_TotalCh, int iLatchType, ref uint lDI_Latch_Value)
        {
            List<string> device;
            string module;
            uint di;
            if (!Bits(hPort, slot, ".di", iDI_TotalCh, out device, out module, out di))
                return false;
            uint high = Number(device, module + ".latch_high") | di;
            uint low = Number(device, module + ".latch_low") | (~di & Mask(iDI_TotalCh));
            Set(device, module + ".latch_high", high.ToString());
            Set(device, module + ".latch_low", low.ToString());
            lDI_Latch_Value = (iLatchType == 0 ? low : high) & Mask(iDI_TotalCh);
            return true;
        }

        public static bool pac_ClearDILatch(IntPtr hPort, int slot)
        {
            var device = Load();
            string module = Module(device, hPort, slot);
            if (module == null)
                return false;
            Set(device, module + ".latch_high", "0");
            Set(device, module + ".latch_low", "0");
            return true;
        }

        public static bool pac_ReadAI(IntPtr hPort, int slot, int iAI_Channel, int iAI_TotalCh, ref float fAI_Value)
        {
            string value = Channel(hPort, slot, ".ai", iAI_Channel, iAI_TotalCh);
            if (value == null)
                return false;
            fAI_Value = Volts(value);
            return true;
        }

        public static bool pac_ReadAIHex(IntPtr hPort, int slot, int iAI_Channel, int iAI_TotalCh, ref int iAI_HexValue)
        {
            string value = Channel(hPort, slot, ".ai", iAI_Channel, iAI_TotalCh);
            if (value == null)
                return false;
            iAI_HexValue = Code(value);
            return true;
        }

        public static bool pac_ReadAIAll(IntPtr hPort, int slot, float[] fValue)
        {
            for (int channel = 0; channel < fValue.Length; channel++)
                if (!pac_ReadAI(hPort, slot, channel, fValue.Length, ref fValue[channel]))
                    return channel > 0;
            return true;
        }

        public static bool pac_ReadAIAllHex(IntPtr hPort, int slot, int[] iValue)
        {
            for (int channel = 0; channel < iValue.Length; channel++)
                if (!pac_ReadAIHex(hPort, slot, channel, iValue.Length, ref iValue[channel]))
                    return channel > 0;
            return true;
        }

        public static bool pac_ReadAO(IntPtr hPort, int slot, int iAO_Channel, int iAO_TotalCh, ref float fValue)
        {
            string value = Channel(hPort, slot, ".ao", iAO_Channel, iAO_TotalCh);
            if (value == null)
                return false;
            fValue = Volts(value);
            return true;
        }

        public static bool pac_WriteAO(IntPtr hPort, int slot, int iAO_Channel, int iAO_TotalCh, float fValue)
        {
            return Channel(hPort, slot, ".ao", iAO_Channel, iAO_TotalCh, fValue.ToString(CultureInfo.InvariantCulture)) != null;
        }

        public static bool pac_ReadCNT(IntPtr hPort, int slot, int iChannel, ref uint lCounter_Value)
        {
            return pac_ReadDICNT(hPort, slot, iChannel, int.MaxValue, ref lCounter_Value);
        }

        public static bool pac_ClearCNT(IntPtr hPort, int slot, int iChannel)
        {
            return pac_ClearDICNT(hPort, slot, iChannel, int.MaxValue);
        }

        public static bool pac_ReadDICNT(IntPtr hPort, int slot, int iChannel, int iDI_TotalCh, ref uint lCounter_Value)
        {
            string value = Channel(hPort, slot, ".cnt", iChannel, iDI_TotalCh);
            if (value == null)
                return false;
            lCounter_Value = uint.Parse(value);
            return true;
        }

        public static bool pac_ClearDICNT(IntPtr hPort, int slot, int iChannel, int iDI_TotalCh)
        {
            return Channel(hPort, slot, ".cnt", iChannel, iDI_TotalCh, "0") != null;
        }

        public static uint pac_GetMemorySize(int mem_type)
        {
            byte[] memory = Memory(Load(), mem_type);
            return memory == null ? 0 : (uint)memory.Length;
        }

        public static bool pac_ReadMemory(uint address, byte[] lpBuffer, uint dwLength, int mem_type)
        {
            byte[] memory = Memory(Load(), mem_type);
            if (memory == null)
                return false;
            if ((long)address + dwLength > memory.Length)
                return Fail(ErrMemoryRange);
            if (lpBuffer.Length < dwLength)
                return Fail(ErrBadArgument);
            Array.Copy(memory, address, lpBuffer, 0, dwLength);
            return true;
        }

        public static bool pac_WriteMemory(uint address, byte[] lpBuffer, uint dwLength, int mem_type)
        {
            var device = Load();
            byte[] memory = Memory(device, mem_type);
            if (memory == null)
                return false;
            if (mem_type == 1 && !eepromEnabled)
                return Fail(ErrEepromLocked);
            if ((long)address + dwLength > memory.Length)
                return Fail(ErrMemoryRange);
            if (lpBuffer.Length < dwLength)
                return Fail(ErrBadArgument);
            Array.Copy(lpBuffer, 0, memory, address, dwLength);
            Set(device, mem_type == 0 ? "sram" : "eeprom", BitConverter.ToString(memory).Replace("-", ""));
            return true;
        }

        public static void pac_EnableEEPROM(bool bEnable)
        {
            eepromEnabled = bEnable;
        }

        // Running out does what the controller's reset does to the program: it ends.
        public static bool pac_EnableWatchDog(int wdt, uint value)
        {
            pac_DisableWatchDog(wdt);
            watchDogMilliseconds = value * 1000L;
            watchDog = new Timer(state =>
            {
                Console.Error.WriteLine("XPacNET stand-in: the watchdog ran out and the controller resets.");
                Environment.Exit(1);
            }, null, watchDogMilliseconds, Timeout.Infinite);
            return true;
        }

        public static void pac_RefreshWatchDog(int wdt)
        {
            if (watchDog != null)
                watchDog.Change(watchDogMilliseconds, Timeout.Infinite);
        }

        public static void pac_DisableWatchDog(int wdt)
        {
            if (watchDog != null)
                watchDog.Dispose();
            watchDog = null;
        }
    }
}
