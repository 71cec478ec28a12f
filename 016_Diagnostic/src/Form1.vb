Imports XPacNET.XPac
Public Partial Class Form1
    Inherits Form
    '   constants defining the layout of the UI ( in PixelUnit)
    Private Const startX As Integer = 20   '* Location in the Form where the Slotlayout begins: x-Location of the pictureSlotHead
    Private Const startY As Integer = 30   '* Location in the Form where the Slotlayout begins: y-Location of the pictureSlotHead
    Private Const UNIT_LENGTH As Integer = 55   '* Size of one pictureSlot displaying module
    Private Const GAP_SLOT As Integer = 5   '* Gap between two uj pictureSlot
    Private Const GAP_MODULE_LABEL As Integer = 20   '* Gap between pictureSlot and ModuleName-text
    Private Const LABEL_HEIGHT As Integer = 20   '* Height of the module-text
    ' Variables
    Private slotCount As Integer = 0
    ''' <summary>
    ''' The slot arrays hold seven entries, index = slot number - 1, so slotCount must not exceed 7.
    ''' </summary>
    Private ModuleExist As Boolean() = New Boolean(6) {}   '* logic for modul existence in slot
    Private ModuleName As String() = New String(6) {}
    Private lbSlot As Label() = New Label(6) {}
    Private lbmoduleName As Label() = New Label(6) {}

    Private headImage As Image
    Private moduleImage As Image
    Private emptyImage As Image
    Private pbHead As New PictureBox
    Private pbModule As PictureBox() = New PictureBox(6) {}

    Public Sub New()
        InitializeComponent()

        ' load slot-head-image
        headImage = imageList1.Images(1)
        moduleImage = imageList1.Images(2)
        emptyImage = imageList1.Images(0)
        pbHead.Image = headImage
        ' set head properties
        pbHead.SizeMode = PictureBoxSizeMode.StretchImage
        pbHead.Size = New Size(165, 165)
        pbHead.Location = New Point(startX, startY)
        Controls.Add(pbHead)

        Dim i As Integer
        ' create and locate pictureSlots
        For i = 0 To 6
            ' create label
            lbSlot(i) = New Label()
            lbSlot(i).Text = "Slot " & (i + 1).ToString()
            lbSlot(i).Size = New Size(UNIT_LENGTH, LABEL_HEIGHT)
            Controls.Add(lbSlot(i))
            'create new pictureSlot
            pbModule(i) = New PictureBox()
            pbModule(i).SizeMode = PictureBoxSizeMode.StretchImage
            pbModule(i).Size = New Size(UNIT_LENGTH, 165)
            ' Slots start 170 px right of the head (165 wide plus 5 gap) and step 60 px; slot 3
            ' (i=2) sits at x = 20 + 170 + 120 = 310.
            pbModule(i).Location = New Point(startX + 170 + (UNIT_LENGTH + GAP_SLOT) * i, startY)
            ' add image to pictureSlot
            pbModule(i).Image = emptyImage
            Controls.Add(pbModule(i))
            lbmoduleName(i) = New Label()
            lbmoduleName(i).Size = New Size(UNIT_LENGTH, LABEL_HEIGHT)
            Controls.Add(lbmoduleName(i))
        Next i
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' get slotCount
        slotCount = pac_GetSlotCount()
        ' Slot numbers go under the pictures: y = 30 + 165 + 20 = 215.
        printSlotLabels(startX + 170, startY + 185)
        ' Runs the same hardware query at startup as the button does.
        button1_Click(sender, e)
    End Sub
    '*************************************************
    '* Show the module image in pictureSlot
    '*************************************************
    Private Sub showModuleImages()
        For i = 1 To 7
            If i <= slotCount Then
                If ModuleExist(i - 1) = True Then
                    pbModule(i - 1).Image = moduleImage
                Else
                    pbModule(i - 1).Image = emptyImage
                End If
            Else
                pbModule(i - 1).Visible = False
            End If
        Next i
    End Sub

    Private Sub printSlotLabels(x As Integer, y As Integer)
        For i = 1 To 7
            If i <= slotCount Then
                lbSlot(i - 1).Location = New Point(x + (UNIT_LENGTH + GAP_SLOT) * (i - 1), y)
            Else
                lbSlot(i - 1).Visible = False
            End If
        Next i

    End Sub
    Private Sub printModuleNameLabels(x As Integer, y As Integer)
        For i = 1 To 7
            If i <= slotCount Then
                lbmoduleName(i - 1).Location = New Point(x + (UNIT_LENGTH + GAP_SLOT) * (i - 1), y)
            Else
                lbmoduleName(i - 1).Visible = False
            End If
        Next i
    End Sub


    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim bahnbusID As IntPtr = uart_Open("")

        Dim res As IntPtr = IntPtr.Zero
        Dim loop1 As Byte
        Dim byteResCount As Integer = 0
        Dim cmd As Byte() = New Byte(63) {}
        Dim byteRes As Byte() = New Byte(63) {}
        cmd = AnsiString("$00M")   '* get module name
        ' With slotCount 0 no slot is queried and every picture and label is hidden.
        For loop1 = 1 To slotCount
            ' Check slot 1 .. 7 by CheckModuleplugged
            ModuleExist(loop1 - 1) = pac_ModuleExists(res, loop1)
            If ModuleExist(loop1 - 1) Then
                ' module exists
                byteResCount = pac_GetModuleName(loop1, ModuleName(loop1 - 1))
                ' When pac_GetModuleName returns &HFF, the name is read with the "$00M" command
                ' instead.
                If &HFF = byteResCount Then
                    'select module in slotnumber= loop1
                    pac_ChangeSlot(loop1)

                    'get ModuleName
                    uart_SendCmd(bahnbusID, cmd, byteRes)
                    Dim tempname As String = WideString(byteRes)
                    ' The first three characters of the reply are dropped; a reply shorter than
                    ' three characters throws.
                    ModuleName(loop1 - 1) = tempname.Substring(3)

                End If
            Else
                ' Modulname nicht vorhanden
                ModuleName(loop1 - 1) = ""
            End If
            lbmoduleName(loop1 - 1).Text = ModuleName(loop1 - 1)
        Next loop1
        uart_Close(bahnbusID)

        ' Names sit directly above the pictures: x 190 = startX + 170, y 10 plus height 20 reaches
        ' startY.
        printModuleNameLabels(190, 10)
        showModuleImages()
    End Sub

End Class
