/*
 * Windows Forms front end that drives one i-8093W module through the static pac8093WNet.pac8093W
 * calls, on three channels numbered 0 to 2. The slot picked in the combo box is copied into the
 * shared slotIndex field only when Init Module is pressed. Every other handler passes that field,
 * so until then they address slot 0, the field's default. Buttons and check boxes each write one
 * setting to the module, while Read Encoder and GetChannelXOR read values back into the controls.
 * Per-channel controls are gathered into three-element arrays or told apart by their Tag, so array
 * position or tag equals the channel number.
 */
using System;
using System.Windows.Forms;

namespace pac_i8093W_Dotnet
{
	public partial class Form1 : System.Windows.Forms.Form
	{
        string[] typeStr = new string[3];
        string[] slotStr = new string[8];
		public Form1()
		{
			InitializeComponent();
		}

        private void Form1_Load(object sender, EventArgs e)
        {
            // Selecting the first items keeps SelectedIndex from being -1, which btnInit_Click
            // would otherwise copy into slotIndex and btnSetMode_Click would pass as the mode.
            cboMode.SelectedIndex = 0;
            cboSlotIndex.SelectedIndex = 0;
        }

		private void btnExit_Click(object sender, EventArgs e)
		{
			Application.Exit();
		}

        private void btnRead_Click(object sender, EventArgs e)
        {
            Int32 Index = 0, Latch = 0, Status = 0;
            Int32 i;
            Int32 CounterValue;
            float Frequency;
            TextBox[] txtCH = new TextBox[] { txtCH00, txtCH01, txtCH02 };
            TextBox[] txtEn = new TextBox[] { txtEn0, txtEn1, txtEn2 };
            TextBox[] txtL = new TextBox[] { txtL0, txtL1, txtL2 };
            TextBox[] txtZ = new TextBox[] { txtZ0, txtZ1, txtZ2 };
            TextBox[] txtFreq = new TextBox[] { txtFreq0, txtFreq1, txtFreq2 };

            CounterValue = 0;
            Frequency = 0;
            // Each channel gets its reads in turn: counter into txtCH, Z index into txtZ, latch
            // enable into txtEn, latched status into txtL, and frequency into txtFreq.
            for (i = 0; i < 3; i++)
            {
                pac8093WNet.pac8093W.ReadEncoder(slotIndex, i, ref CounterValue);
                txtCH[i].Text = CounterValue.ToString();
                pac8093WNet.pac8093W.ReadIndex(slotIndex, i, ref Index);
                txtZ[i].Text = Index.ToString();
                pac8093WNet.pac8093W.GetIndexLatchStatus(slotIndex, i, ref Latch, ref Status);
                txtEn[i].Text = Latch.ToString();
                txtL[i].Text = Status.ToString();
                pac8093WNet.pac8093W.ReadFreq(slotIndex, i, ref Frequency);
                txtFreq[i].Text = Frequency.ToString();
            }

        }

        private void btnInit_Click(object sender, EventArgs e)
        {
            slotIndex = cboSlotIndex.SelectedIndex;
            pac8093WNet.pac8093W.Init(slotIndex);

            // X4 pads to four hex digits, so a version of 258 shows as 0102.
            txtLibVer.Text = String.Format("{0:X4}", pac8093WNet.pac8093W.LibVersion());
            txtLibDate.Text = pac8093WNet.pac8093W.LibDate();
            txtFirmware.Text = String.Format("{0:X4}", pac8093WNet.pac8093W.FirmwareVersion(slotIndex));
            // Setting the XOR boxes' Checked state here can raise their CheckStateChanged
            // handlers, which write the read value back to the module.
            GetChannelXOR();
        }

        private void btnSetMode_Click(object sender, EventArgs e)
        {
            Int16 iDataIndex;

            // Set mode for all 3 channels
            iDataIndex = (Int16)cboMode.SelectedIndex;
            // The mode number follows the cboMode item order: 0 Stop, 1 CW/CCW, 2 Dir/Pulse, 3 A/B
            // Phase. Each channel's counter is reset right after its mode is set.
            for (Int32 i = 0; i < 3; i++)
            {
                pac8093WNet.pac8093W.SetChannelMode(slotIndex, i, iDataIndex);
                pac8093WNet.pac8093W.ResetEncoder(slotIndex, i);
            }
        }

        private void btnReset_Click_1(object sender, EventArgs e)
        {
            //Reset all channels
            for (Int32 i = 0; i < 3; i++)
            {
                pac8093WNet.pac8093W.ResetEncoder(slotIndex, i);
            }
        }

        private void ckXOR0_CheckStateChanged(object sender, EventArgs e)
        {
            Int32 temp;

            if (ckXOR0.Checked)
                temp = 1;
            else
                temp = 0;

            // Reading back afterwards makes all three boxes show the module's stored XOR bits, not
            // only the one clicked.
            pac8093WNet.pac8093W.SetXor(slotIndex, 0, temp);
            GetChannelXOR();
        }

        private void ckXOR1_CheckStateChanged(object sender, EventArgs e)
        {
            Int32 temp;

            if (ckXOR1.Checked)
                temp = 1;
            else
                temp = 0;

            pac8093WNet.pac8093W.SetXor(slotIndex, 1, temp);
            GetChannelXOR();
        }

        private void ckXOR2_CheckStateChanged(object sender, EventArgs e)
        {
            Int32 temp;

            if (ckXOR2.Checked)
                temp = 1;
            else
                temp = 0;

            pac8093WNet.pac8093W.SetXor(slotIndex, 2, temp);
            GetChannelXOR();
        }

        private void GetChannelXOR()
        {
            Int32 i;
            CheckBox[] CHK = new CheckBox[] { ckXOR0, ckXOR1, ckXOR2 };
            Int32 status = 0;

            // Read XOR bit
            for (i = 0; i < 3; i++)
            {
                pac8093WNet.pac8093W.ReadXor(slotIndex, i, ref status);

                // Any nonzero status counts as set.
                if (status == 0)
                    CHK[i].Checked = false;
                else
                    CHK[i].Checked = true;
            }
        }

        private void SetPresetValue(object sender, EventArgs e)
        {
            TextBox[] txtChPset = new TextBox[] { txtPreset0, txtPreset1, txtPreset2 };
            Int16 ch;

            // Tag holds "0", "1" or "2", which picks both the channel and the matching preset box.
            // Text that is not valid hex, including an empty box, makes Convert.ToInt32 throw.
            // "FFFFFFFF" parses to -1.
            ch = Int16.Parse(((Button)sender).Tag.ToString());

            // The box is labelled hex, so the text is read in base 16: "1A" is stored as 26.
            pac8093WNet.pac8093W.SetPreset(slotIndex, ch, System.Convert.ToInt32(txtChPset[ch].Text, 16));
        }

        private void SetLatchIndex(object sender, EventArgs e)
        {
            Int16 ch;
            // Shared by the three latch boxes: the Tag gives the channel, and Checked is sent as 1
            // or 0.
            ch = Int16.Parse(((CheckBox)sender).Tag.ToString());
            pac8093WNet.pac8093W.SetIndexLatch(slotIndex, ch, ((CheckBox)sender).Checked ? 1 : 0);
        }
	}
}
