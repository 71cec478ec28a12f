Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test points XPAC_DEVICE at a fresh temp file through UseDevice before it builds a form,
''' and that variable is shared by the whole process. The assembly attribute above keeps the tests
''' from running side by side, which this shared setting needs.
''' </summary>
Public Class WindowProgramTests

    <Fact>
    Public Sub Basic87K_SendsTheNameCommandToTheChosenSlot()
        UseDevice("slot3.name=87017" & vbLf)
        Using form As New Global._87K_Basic.Form1()
            ' Show gives the form and its controls their handles. PerformClick raises Click only
            ' on a button that can be selected, so clicks before Show would do nothing.
            form.Show()
            Click(form, "btnOpen")
            ' Index 2 is the third entry, and the device file names only slot3.
            Find(Of ComboBox)(form, "cmbSlot").SelectedIndex = 2
            Click(form, "btnSend")
            ' The expected reply is "!00" followed by the slot3 name 87017 from the device file.
            Assert.Equal("!0087017", Find(Of TextBox)(form, "txtRespone").Text)
            Click(form, "btnClose")
            Assert.True(Find(Of Button)(form, "btnOpen").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Dio7K87K_ReadsDIInDecimalAndWritesDOInHex()
        Dim device As String = UseDevice("remote1.name=7050" & vbLf & "remote1.di=31" & vbLf & "remote1.do=0" & vbLf)
        Using form As New Global._7K87K_dio.Form1()
            form.Show()
            Find(Of ComboBox)(form, "cmbPort").SelectedIndex = 1
            Find(Of TextBox)(form, "txtBaudRate").Text = "9600"
            Click(form, "btnOpen")
            Find(Of TextBox)(form, "txtDIChannel").Text = "8"
            Click(form, "btnRead")
            ' The file holds di=31, and the box is expected to show it unchanged in decimal.
            Assert.Equal("31", Find(Of TextBox)(form, "txtDIValue").Text)
            ' Hex 1F is 16 + 15 = 31, so the write must land in the file as remote1.do=31.
            Find(Of TextBox)(form, "txtDOValue").Text = "1F"
            Click(form, "btnWrite")
            Assert.Contains("remote1.do=31", File.ReadAllText(device))
            Click(form, "btnClose")
        End Using
    End Sub

    <Fact>
    Public Sub Di7K87K_ReadsDIInHex()
        UseDevice("remote1.name=7051" & vbLf & "remote1.di=26" & vbLf)
        Using form As New Global._7K87K_di.Form1()
            form.Show()
            Find(Of ComboBox)(form, "cmbPort").SelectedIndex = 1
            Click(form, "btnOpen")
            Click(form, "btnWrite")
            ' The file holds di=26, which is 16 + 10, shown in hex as 1A.
            Assert.Equal("1A", Find(Of TextBox)(form, "txtRead").Text)
            Click(form, "btnClose")
            ' Items.Add returns the index of the item it appended, so this selects the new "COM2"
            ' entry.
            Find(Of ComboBox)(form, "cmbPort").SelectedIndex = Find(Of ComboBox)(form, "cmbPort").Items.Add("COM2")
            ' The timer clicks OK on a message box while Click is still blocked in that box's
            ' modal loop. Using disposes the timer once Click returns, so it cannot answer a later
            ' box.
            Using AnswerOk()
                Click(form, "btnOpen")
            End Using
            Assert.True(Find(Of Button)(form, "btnClose").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub WatchDog_CountsDownRestartsOnRefreshAndStopsOnDisable()
        UseDevice("")
        Using form As New Global.WatchDog.Form1()
            form.Show()
            Dim count As Label = Find(Of Label)(form, "label1")
            Click(form, "button1")
            ' Pump runs the message loop, which a Windows Forms timer needs in order to tick;
            ' without it the label would never change. After 2.5 s the label is expected to read
            ' 9.
            Pump(2500)
            Assert.Equal("9", count.Text)
            Click(form, "button3")
            Pump(1000)
            ' After button3 and one more second, the count is expected back at 10.
            Assert.Equal("10", count.Text)
            Click(form, "button2")
            Assert.Equal("X", count.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeviceInformation_ShowsTheController()
        UseDevice("serial=AB-12" & vbLf & "sdk_version=2.1" & vbLf & "backplane=1.05" & vbLf & "battery1=1" & vbLf & "battery2=0" & vbLf)
        Using form As New Global.DeviceInformation.Form1()
            form.Show()
            Assert.Equal("AB-12", Find(Of TextBox)(form, "tbSerialNum").Text)
            Assert.Equal("2.1", Find(Of TextBox)(form, "tbSDKVer").Text)
            Assert.Equal("1.05", Find(Of TextBox)(form, "tbBackplaneID").Text)
            Assert.Equal("1", Find(Of TextBox)(form, "tbBattery1Lev").Text)
            Assert.Equal("0", Find(Of TextBox)(form, "tbBattery2Lev").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DIP_ShowsTheSwitchInHexAndDrawsTheOnHalves()
        UseDevice("dip=165" & vbLf)
        Using form As New Global.DIP.Form1()
            form.Show()
            Assert.Equal("A5", Find(Of TextBox)(form, "textBox1").Text)
            Dim switches As Bitmap = Picture(Find(Of Panel)(form, "panel1"))
            For i As Integer = 0 To 7
                ' 165 is binary 10100101, so bits 0, 2, 5 and 7 are on. For i = 1, 165 >> 1 = 82,
                ' and 82 And 1 = 0, so the dark pixel must be at (100, 85), not (100, 55).
                Dim onHalf As Boolean = ((165 >> i) And 1) = 1
                Assert.Equal(onHalf, switches.GetPixel(40 + 60 * i, 55).R < 50)
                Assert.Equal(Not onHalf, switches.GetPixel(40 + 60 * i, 85).R < 50)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Ai87K_ReadsOneChannelAsFloatAndHexAndAllIntoTheLaidOutBoxes()
        UseDevice("slot2.name=87017" & vbLf & "slot2.ai=1.5,-2.25,0.5,1,2,3,4,5" & vbLf)
        Using form As New Global._87K_ai.Form1()
            form.Show()
            Find(Of ComboBox)(form, "cbbSlot").SelectedIndex = 1
            Find(Of ComboBox)(form, "cbbChannel").SelectedIndex = 3
            Find(Of ComboBox)(form, "cbbSingleCh").SelectedIndex = 1
            Click(form, "button1")
            ' Slot index 1 and single-channel index 1 select the second value in the slot2 list,
            ' -2.25.
            Assert.Equal("-2.25", Find(Of TextBox)(form, "textBox1").Text)
            Find(Of RadioButton)(form, "radioButton2").Checked = True
            Click(form, "button1")
            Assert.Equal("FFFFE333", Find(Of TextBox)(form, "textBox1").Text)
            Find(Of RadioButton)(form, "radioButton1").Checked = True
            Click(form, "button2")
            ' The per-channel boxes have no Name and sit directly on the form. They are taken in
            ' the order that form.Controls holds them.
            Dim boxes As TextBox() = form.Controls.OfType(Of TextBox)().Where(Function(box) box.Name = "").ToArray()
            Assert.Equal({"1.5", "-2.25", "0.5", "1", "2", "3", "4", "5"}, boxes.Take(8).Select(Function(box) box.Text))
            Assert.Equal(8, boxes.Count(Function(box) box.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub Memory_ShowsTheSizesAndWritesAndReadsBothMemories()
        ' 64 and 32 characters, while the labels below expect 32 and 16 bytes: half the character
        ' count each time.
        UseDevice("sram=" & New String("0"c, 64) & vbLf & "eeprom=" & New String("0"c, 32) & vbLf)
        Using form As New Global.Memory.Form1()
            form.Show()
            Assert.Equal("of size, 32 bytes", Find(Of Label)(form, "label1").Text)
            Assert.Equal("of size, 16 bytes", Find(Of Label)(form, "label2").Text)
            For Each memory As String In {"radioButton1", "radioButton2"}
                Find(Of RadioButton)(form, memory).Checked = True
                Find(Of TextBox)(form, "tbIndex").Text = "4"
                ' "radioButton" is 11 characters long, so Substring(11) yields "1" or "2". This
                ' writes "Hi1" or "Hi2", three bytes, matching tbByteNum.
                Find(Of TextBox)(form, "tbWrite").Text = "Hi" & memory.Substring(11)
                ' The timer disposes itself once it clicks an OK button, so a new one is armed on
                ' each pass.
                AnswerOk()
                Click(form, "button1")
                Find(Of TextBox)(form, "tbByteNum").Text = "3"
                Click(form, "button2")
                Assert.Equal("Hi" & memory.Substring(11), Find(Of TextBox)(form, "tbRead").Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GetRotaryID_ArrowFollowsTheSwitch()
        Dim device As String = UseDevice("")
        Using form As New Global.GetRotaryID.Form1()
            form.Show()
            For Each id As Integer In {3, 7}
                ' Rewriting the file drops the slots and com_ports lines that UseDevice added.
                ' Pump then gives the form time to see the new value.
                File.WriteAllText(device, "rotary=" & id & vbLf)
                Pump(1200)
                Dim dial As Bitmap = Picture(Find(Of Panel)(form, "panel1"))
                Assert.True(Gray(dial, id, 0.9, 0))
                Assert.True(Gray(dial, id, 0.25, 0.65))
                ' Gray is expected at +0.25 across the arrow but not at -0.25, so a dial drawn
                ' pointing the opposite way fails the check.
                Assert.False(Gray(dial, id, -0.25, 0.65))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Whether the dial is gray at (x, y) in arrow units, with x along the arrow turned to the position.
    ''' </summary>
    Private Shared Function Gray(ByVal dial As Bitmap, ByVal position As Integer, ByVal x As Double, ByVal y As Double) As Boolean
        ' One position is a tenth of a turn. For position 3 the angle is 0.6π, with cos ≈ -0.309
        ' and sin ≈ 0.951. The point (0.9, 0) then maps to about (166.6, 302.7), which CInt rounds
        ' to the pixel (167, 303).
        Dim radian As Double = Math.PI * 2 / 10 * position
        ' The dial centre is (200, 200) and one arrow unit is 120 pixels. Only a red channel of
        ' exactly 128 counts as gray.
        Return dial.GetPixel(CInt(200 + 120 * (x * Math.Cos(radian) - y * Math.Sin(radian))),
                             CInt(200 + 120 * (y * Math.Cos(radian) + x * Math.Sin(radian)))).R = 128
    End Function

    <Fact>
    Public Sub Diagnostic_ShowsWhichSlotsHoldAModuleWithTheirNames()
        ' UseDevice appends slots=7 after this line, so the file holds both counts. The loop
        ' checks seven slot labels but expects only the first five pictures to be visible.
        UseDevice("slots=5" & vbLf & "slot1.name=8055" & vbLf & "slot2.name=87017" & vbLf & "slot4.name=8017" & vbLf)
        Using form As New Global.Diagnostic.Form1()
            form.Show()
            ' Skip(1) drops the first PictureBox in Controls order. Each remaining one is matched
            ' to slot n at index n - 1.
            Dim pictures As PictureBox() = form.Controls.OfType(Of PictureBox)().Skip(1).ToArray()
            Dim labels As Label() = form.Controls.OfType(Of Label)().ToArray()
            Dim names As String() = {"8055", "87017", "", "8017", ""}
            For slot As Integer = 1 To 7
                ' Labels come in pairs: index 2n - 2 holds "Slot n" and index 2n - 1 holds that
                ' slot's module name.
                Assert.Equal("Slot " & slot, labels(2 * slot - 2).Text)
                Assert.Equal(slot <= 5, pictures(slot - 1).Visible)
                If slot <= 5 Then
                    Assert.Equal(names(slot - 1), labels(2 * slot - 1).Text)
                    Dim fill As Color = CType(pictures(slot - 1).Image, Bitmap).GetPixel(8, 8)
                    ' The pixel at (8, 8) is expected to have a red value of 128 only for slots
                    ' that have a name.
                    Assert.Equal(names(slot - 1) <> "", fill.R = 128)
                End If
            Next
        End Using
    End Sub

End Class
