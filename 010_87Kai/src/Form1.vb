' Reads analog input channels from a module in the chosen slot through XPac calls, either one
' channel or all of them, shown as engineering floats or hex. Ten label/textbox pairs are created
' up front, and the channel-count combo box controls both their grid layout and the list of single
' channels to choose from. Each read button opens the UART, does one read, shows the result and
' closes the port, so no handle is kept between clicks.
Imports System.IO.Ports
Imports System.Threading
Imports XPacNET.XPac

Public Class Form1

    ''' <summary>
    ''' Ten slots (indices 0 to 9) limit the layout to ten channels; printTextBoxs hides whichever
    ''' slots go beyond the selected count.
    ''' </summary>
    Private lbArr(9) As System.Windows.Forms.Label
    Private tbArr(9) As System.Windows.Forms.TextBox

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim i As Integer
        ' Each pair is created and added to the form once, with no position; printTextBoxs places
        ' them later.
        For i = 0 To 9

            '初始化label
            Me.lbArr(i) = New System.Windows.Forms.Label

            '初始化textbox
            Me.tbArr(i) = New System.Windows.Forms.TextBox

            '把所有的label和textbox加入form
            Me.Controls.Add(Me.lbArr(i))
            Me.Controls.Add(Me.tbArr(i))
        Next

    End Sub

    '----
    '根据total channel num加入 cbb_single_ch的items
    '----
    Private Sub addItems2cbbSingleCh(ByVal total_ch As Integer)
        Dim i As Integer
        Me.cbbSingleCh.Items.Clear()
        ' Items are zero-based channel numbers, so a count of 8 gives 0 to 7; a count of zero
        ' leaves the list empty.
        For i = 0 To total_ch - 1
            Me.cbbSingleCh.Items.Add(i)
        Next
    End Sub

    '-------------
    '根据 total channel num 动态布置version, textbox位置
    '-------------
    Private Sub printTextBoxs(ByVal channel As Integer)

        '从这个坐标开始布置txtbox
        Dim x0, y0 As Integer
        x0 = 20
        y0 = 225

        Dim i As Integer

        ' Five channels per row, 120 px apart, with rows 40 px apart; for example, i = 7 gives
        ' column 2, row 1, so the label sits at (260, 265).
        For i = 0 To channel - 1
            '新位置
            lbArr(i).Location = New System.Drawing.Point(x0 + 120 * (i Mod 5), y0 + 40 * (i \ 5))
            '大小
            lbArr(i).Size = New System.Drawing.Size(50, 20)
            '内容
            lbArr(i).Text = "CH_" + i.ToString("00")
            '可见
            lbArr(i).Visible = True
        Next

        For i = 0 To channel - 1
            ' Each textbox sits on its label's row, 55 px to the right of it.
            x0 = 75
            y0 = 225
            '新位置
            tbArr(i).Location = New System.Drawing.Point(x0 + 120 * (i Mod 5), y0 + 40 * (i \ 5))
            '大小
            tbArr(i).Size = New System.Drawing.Size(60, 25)
            '内容
            tbArr(i).Text = ""
            '可见
            tbArr(i).Visible = True
        Next

        '隐藏多余控件 #
        For i = channel To 9
            ' Hiding the unused pairs clears away the values left over from a larger channel
            ' count.
            lbArr(i).Visible = False
            tbArr(i).Visible = False
        Next
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        '读取单通道模拟量
        Dim slot, total_ch, single_ch As Integer

        Dim value_engie As Single
        Dim value_hex As Integer

        Dim com_id As IntPtr

        ' Slots count from 1, so combo index 0 means slot 1.
        slot = Me.cbbSlot.SelectedIndex + 1
        ' The selected item's text is parsed as a number, so the combo box must contain only
        ' integers.
        total_ch = Integer.Parse(Me.cbbChannel.Items(Me.cbbChannel.SelectedIndex).ToString)
        '总通道数
        single_ch = Integer.Parse(Me.cbbSingleCh.Items(Me.cbbSingleCh.SelectedIndex).ToString)
        '模拟端口号

        value_engie = 0.0
        value_hex = 0

        ' The port opened here is closed at the end of this handler, after either branch runs.
        com_id = uart_Open("")

        If Me.radioButton1.Checked Then
            'Engineering (float) format
            pac_ReadAI(com_id, slot, single_ch, total_ch, value_engie)
            Thread.Sleep(10)
            Me.textBox1.Text = value_engie.ToString()
        Else
            pac_ReadAIHex(com_id, slot, single_ch, total_ch, value_hex)
            Thread.Sleep(10)
            ' Shown as uppercase hex with no prefix, e.g. 255 becomes FF.
            Me.textBox1.Text = value_hex.ToString("X")
        End If

        uart_Close(com_id)

    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        '读取全部模拟量

        Dim slot, total_ch As Integer

        ' Both buffers hold ten entries to match tbArr; only the first total_ch entries are
        ' displayed.
        Dim value_engie_all(9) As Single
        Dim value_hex_all(9) As Integer

        Dim com_id As IntPtr

        Dim ch As Integer

        slot = Me.cbbSlot.SelectedIndex + 1
        total_ch = Integer.Parse(Me.cbbChannel.Items(Me.cbbChannel.SelectedIndex).ToString)
        '总通道数

        com_id = uart_Open("")

        If Me.radioButton1.Checked Then
            '读出并显示
            pac_ReadAIAll(com_id, slot, value_engie_all)
            For ch = 0 To total_ch - 1
                tbArr(ch).Text = value_engie_all(ch).ToString()
            Next
        Else
            pac_ReadAIAllHex(com_id, slot, value_hex_all)
            For ch = 0 To total_ch - 1
                tbArr(ch).Text = value_hex_all(ch).ToString("X")
            Next
        End If

        uart_Close(com_id)
    End Sub

    Private Sub cbbChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbChannel.SelectedIndexChanged
        '当总通道index变化
        '重新改变ui的布局
        Dim total_ch As Integer
        total_ch = Integer.Parse(Me.cbbChannel.Items(Me.cbbChannel.SelectedIndex).ToString)
        '1. 移动可见曲线的位置
        printTextBoxs(total_ch)
        '2. 加入cbb_single_ch的items
        Me.addItems2cbbSingleCh(total_ch)
        ' The item list was just rebuilt, so the first channel is selected again.
        Me.cbbSingleCh.SelectedIndex = 0
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Changing cbbChannel's index here raises cbbChannel_SelectedIndexChanged, which already
        ' lays out the form and fills the channel list; the steps below do the same work again.
        Me.cbbSlot.SelectedIndex = 0
        Me.cbbChannel.SelectedIndex = 0
        Me.radioButton1.Checked = True

        '布局界面, 按照选择的通道数. 7043为7通道
        Dim total_ch As Integer
        total_ch = Integer.Parse(Me.cbbChannel.Items(Me.cbbChannel.SelectedIndex).ToString)

        Me.addItems2cbbSingleCh(total_ch)
        'default select 0
        Me.cbbSingleCh.SelectedIndex = 0

        printTextBoxs(total_ch)
    End Sub
End Class
