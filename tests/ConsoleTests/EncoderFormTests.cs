/*
 * Opens the demo form on a chosen slot and works it only through named controls: it types into
 * text boxes, clicks buttons and ticks check boxes, then checks the text the form shows. One test
 * also reads the library's private static channelMode table by reflection. Preset types a hex
 * value into one channel's preset box and clicks that channel's preset button. Because that table
 * is static, it outlives any single form.
 */
using System.Reflection;
using System.Windows.Forms;
using pac_i8093W_Dotnet;
using pac8093WNet;
using Xunit;

namespace ConsoleTests
{
    // 009's window, made as its Program makes it and driven through its controls.
    public class EncoderFormTests
    {
        static Form1 Open(int slot)
        {
            var form = new Form1();
            // The form is shown first because PerformClick raises Click only on a visible, enabled
            // button.
            form.Show();
            // The selected index is the slot number, as the channelMode check on slot 6 below
            // confirms.
            Find<ComboBox>(form, "cboSlotIndex").SelectedIndex = slot;
            Click(form, "btnInit");
            return form;
        }

        static T Find<T>(Form form, string name) where T : Control
        {
            // Searches nested containers too. A missing name throws IndexOutOfRangeException, and
            // a control of the wrong type throws InvalidCastException.
            return (T)form.Controls.Find(name, true)[0];
        }

        static void Click(Form form, string name)
        {
            Find<Button>(form, name).PerformClick();
        }

        static void Preset(Form form, int channel, string hex)
        {
            Find<TextBox>(form, "txtPreset" + channel).Text = hex;
            Click(form, "cmdPreset" + channel);
        }

        [Fact]
        public void InitModule_ShowsTheLibraryAndTheCardsFirmware()
        {
            using (var form = Open(2))
            {
                Assert.Equal("0100", Find<TextBox>(form, "txtLibVer").Text);
                Assert.Equal("2026/12/15", Find<TextBox>(form, "txtLibDate").Text);
                Assert.Equal("0001", Find<TextBox>(form, "txtFirmware").Text);
            }
        }

        [Fact]
        public void SetChannelMode_SetsTheModeOnAllThreeChannelsAndStartsThemFromZero()
        {
            using (var form = Open(6))
            {
                // Channel 1 is preset to 7 first, so reading 0 after setting the mode shows that
                // setting the mode restarted the counter.
                Preset(form, 1, "7");
                Find<ComboBox>(form, "cboMode").SelectedIndex = 3;
                Click(form, "btnSetMode");
                // The table is indexed as [slot, channel].
                var modes = (int[,])typeof(pac8093W).GetField("channelMode", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
                Assert.Equal(new[] { 3, 3, 3 }, new[] { modes[6, 0], modes[6, 1], modes[6, 2] });
                Click(form, "btnRead");
                Assert.Equal("0", Find<TextBox>(form, "txtCH01").Text);
            }
        }

        [Fact]
        public void PresetInHex_ShowsInThatChannelsCounterAtReadEncoder()
        {
            using (var form = Open(1))
            {
                // Hex "1A" is read back in decimal: 0x1A is 16 + 10 = 26.
                Preset(form, 1, "1A");
                Click(form, "btnRead");
                Assert.Equal("26", Find<TextBox>(form, "txtCH01").Text);
                // Channel 0 was never preset, so it stays at 0.
                Assert.Equal("0", Find<TextBox>(form, "txtCH00").Text);
            }
        }

        [Fact]
        public void ResetEncoder_ZeroesTheCounters()
        {
            using (var form = Open(5))
            {
                for (int channel = 0; channel < 3; channel++)
                    Preset(form, channel, "FF");
                Click(form, "btnReset");
                Click(form, "btnRead");
                foreach (string box in new[] { "txtCH00", "txtCH01", "txtCH02" })
                    Assert.Equal("0", Find<TextBox>(form, box).Text);
            }
        }

        [Fact]
        public void XorBoxes_GoToTheCardAndComeBackAtTheNextInit()
        {
            using (var form = Open(4))
            {
                Find<CheckBox>(form, "ckXOR0").CheckState = CheckState.Checked;
                Find<CheckBox>(form, "ckXOR2").CheckState = CheckState.Checked;
            }
            // A fresh form on the same slot must read the XOR bits back from the card, since the
            // first form was disposed.
            using (var form = Open(4))
            {
                Assert.True(Find<CheckBox>(form, "ckXOR0").Checked);
                Assert.False(Find<CheckBox>(form, "ckXOR1").Checked);
                Assert.True(Find<CheckBox>(form, "ckXOR2").Checked);
                Click(form, "btnInit");
                // Slot 7 never had XOR set, so initialising it clears ckXOR0.
                Find<ComboBox>(form, "cboSlotIndex").SelectedIndex = 7;
                Click(form, "btnInit");
                Assert.False(Find<CheckBox>(form, "ckXOR0").Checked);
            }
        }

        [Fact]
        public void EnableLatchIndex_ShowsInLatchEnableStatusAtReadEncoder()
        {
            using (var form = Open(3))
            {
                // Only channel 1's latch is enabled, so the enable boxes read 0, 1, 0 in order.
                Find<CheckBox>(form, "ckLatch1").CheckState = CheckState.Checked;
                Click(form, "btnRead");
                Assert.Equal(new[] { "0", "1", "0" }, new[] { Find<TextBox>(form, "txtEn0").Text, Find<TextBox>(form, "txtEn1").Text, Find<TextBox>(form, "txtEn2").Text });
                Find<CheckBox>(form, "ckLatch1").CheckState = CheckState.Unchecked;
                Click(form, "btnRead");
                Assert.Equal("0", Find<TextBox>(form, "txtEn1").Text);
            }
        }
    }
}
