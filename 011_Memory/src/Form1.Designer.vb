Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.radioButton1 = New System.Windows.Forms.RadioButton()
        Me.radioButton2 = New System.Windows.Forms.RadioButton()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.tbWrite = New System.Windows.Forms.TextBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.tbIndex = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.tbRead = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.tbByteNum = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'radioButton1
        '
        Me.radioButton1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.radioButton1.Location = New System.Drawing.Point(14, 15)
        Me.radioButton1.Name = "radioButton1"
        Me.radioButton1.Size = New System.Drawing.Size(152, 20)
        Me.radioButton1.TabIndex = 0
        Me.radioButton1.Text = "Backplane SRAM"
        '
        'radioButton2
        '
        Me.radioButton2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.radioButton2.Location = New System.Drawing.Point(14, 41)
        Me.radioButton2.Name = "radioButton2"
        Me.radioButton2.Size = New System.Drawing.Size(152, 20)
        Me.radioButton2.TabIndex = 1
        Me.radioButton2.Text = "EEPROM"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.label1.Location = New System.Drawing.Point(172, 15)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(197, 20)
        Me.label1.Text = "of size, "
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(172, 41)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(197, 20)
        Me.label2.Text = "of size,  "
        '
        'tbWrite
        '
        Me.tbWrite.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.tbWrite.Location = New System.Drawing.Point(14, 162)
        Me.tbWrite.Name = "tbWrite"
        Me.tbWrite.Size = New System.Drawing.Size(152, 26)
        Me.tbWrite.TabIndex = 5
        Me.tbWrite.Text = "Hello"
        '
        'button1
        '
        Me.button1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.button1.Location = New System.Drawing.Point(172, 162)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(157, 26)
        Me.button1.TabIndex = 6
        Me.button1.Text = "Write"
        '
        'button2
        '
        Me.button2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.button2.Location = New System.Drawing.Point(172, 194)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(157, 26)
        Me.button2.TabIndex = 7
        Me.button2.Text = "Read"
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.label3.Location = New System.Drawing.Point(14, 85)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(176, 20)
        Me.label3.Text = "Write / Read start from "
        '
        'tbIndex
        '
        Me.tbIndex.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.tbIndex.Location = New System.Drawing.Point(196, 79)
        Me.tbIndex.Name = "tbIndex"
        Me.tbIndex.Size = New System.Drawing.Size(73, 26)
        Me.tbIndex.TabIndex = 9
        Me.tbIndex.Text = "0"
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.label4.Location = New System.Drawing.Point(275, 85)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(67, 20)
        Me.label4.Text = "th byte."
        '
        'tbRead
        '
        Me.tbRead.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.tbRead.Location = New System.Drawing.Point(14, 194)
        Me.tbRead.Name = "tbRead"
        Me.tbRead.Size = New System.Drawing.Size(152, 26)
        Me.tbRead.TabIndex = 11
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.label5.Location = New System.Drawing.Point(14, 120)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(225, 20)
        Me.label5.Text = "The number of bytes to read:"
        '
        'tbByteNum
        '
        Me.tbByteNum.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.tbByteNum.Location = New System.Drawing.Point(245, 114)
        Me.tbByteNum.Name = "tbByteNum"
        Me.tbByteNum.Size = New System.Drawing.Size(84, 26)
        Me.tbByteNum.TabIndex = 18
        Me.tbByteNum.Text = "5"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(369, 245)
        Me.Controls.Add(Me.tbByteNum)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.tbRead)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.tbIndex)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.tbWrite)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.radioButton2)
        Me.Controls.Add(Me.radioButton1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Name = "Form1"
        Me.Text = "Memory Demo"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents radioButton1 As System.Windows.Forms.RadioButton
    Private radioButton2 As System.Windows.Forms.RadioButton
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private tbWrite As System.Windows.Forms.TextBox
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private label3 As System.Windows.Forms.Label
    Private tbIndex As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private tbRead As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private tbByteNum As System.Windows.Forms.TextBox
End Class
