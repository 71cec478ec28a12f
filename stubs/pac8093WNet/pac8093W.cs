// Stand-in for the i-8093W encoder card's library pac8093WNet, which can't be had here, and for
// the card: a plain simulated card of three channels in each slot 0 to 7, kept in memory. Its
// counters change only by preset and reset; index, latched Z and frequency stay 0. Each call
// answers 0, or -1 when it refuses a slot or channel out of range.
namespace pac8093WNet
{
    public static class pac8093W
    {
        const int Slots = 8, Channels = 3;
        const short Ok = 0, Refused = -1;

        static readonly int[,] counter = new int[Slots, Channels];
        static readonly int[,] channelMode = new int[Slots, Channels];
        static readonly int[,] xor = new int[Slots, Channels];
        static readonly int[,] indexLatch = new int[Slots, Channels];

        static bool Valid(int slot, int channel)
        {
            return slot >= 0 && slot < Slots && channel >= 0 && channel < Channels;
        }

        static short Set(int[,] state, int slot, int channel, int value)
        {
            if (!Valid(slot, channel))
                return Refused;
            state[slot, channel] = value;
            return Ok;
        }

        static short Get(int[,] state, int slot, int channel, ref int value)
        {
            if (!Valid(slot, channel))
                return Refused;
            value = state[slot, channel];
            return Ok;
        }

        public static short Init(int slot)
        {
            return Valid(slot, 0) ? Ok : Refused;
        }

        public static int LibVersion()
        {
            return 0x0100;
        }

        public static string LibDate()
        {
            return "2026/12/15";
        }

        public static int FirmwareVersion(int slot)
        {
            return Valid(slot, 0) ? 0x0001 : Refused;
        }

        public static short SetChannelMode(int slot, int channel, short mode)
        {
            return Set(channelMode, slot, channel, mode);
        }

        public static short ResetEncoder(int slot, int channel)
        {
            return Set(counter, slot, channel, 0);
        }

        public static short SetPreset(int slot, int channel, int value)
        {
            return Set(counter, slot, channel, value);
        }

        public static short ReadEncoder(int slot, int channel, ref int value)
        {
            return Get(counter, slot, channel, ref value);
        }

        public static short ReadIndex(int slot, int channel, ref int index)
        {
            if (!Valid(slot, channel))
                return Refused;
            index = 0;
            return Ok;
        }

        public static short SetIndexLatch(int slot, int channel, int enable)
        {
            return Set(indexLatch, slot, channel, enable);
        }

        public static short GetIndexLatchStatus(int slot, int channel, ref int latch, ref int status)
        {
            if (Get(indexLatch, slot, channel, ref latch) != Ok)
                return Refused;
            status = 0;
            return Ok;
        }

        public static short ReadFreq(int slot, int channel, ref float frequency)
        {
            if (!Valid(slot, channel))
                return Refused;
            frequency = 0;
            return Ok;
        }

        public static short SetXor(int slot, int channel, int value)
        {
            return Set(xor, slot, channel, value);
        }

        public static short ReadXor(int slot, int channel, ref int value)
        {
            return Get(xor, slot, channel, ref value);
        }
    }
}
