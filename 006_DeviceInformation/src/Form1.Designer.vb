Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.tbSerialNum = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.tbSDKVer = New System.Windows.Forms.TextBox
        Me.tbBackplaneID = New System.Windows.Forms.TextBox
        Me.tbBattery1Lev = New System.Windows.Forms.TextBox
        Me.tbBattery2Lev = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'tbSerialNum
        '
        Me.tbSerialNum.Location = New System.Drawing.Point(214, 10)
        Me.tbSerialNum.Name = "tbSerialNum"
        Me.tbSerialNum.Size = New System.Drawing.Size(167, 26)
        Me.tbSerialNum.TabIndex = 0
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(13, 13)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(195, 20)
        Me.label1.TabIndex = 34
        Me.label1.Text = "Serial Number "
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label4.Location = New System.Drawing.Point(13, 45)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(195, 20)
        Me.label4.TabIndex = 31
        Me.label4.Text = "SDK Version "
        '
        'label7
        '
        Me.label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label7.Location = New System.Drawing.Point(13, 77)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(195, 20)
        Me.label7.TabIndex = 28
        Me.label7.Text = "Backplane ID "
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label8.Location = New System.Drawing.Point(13, 111)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(195, 20)
        Me.label8.TabIndex = 27
        Me.label8.Text = "Battery 1's Level "
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label9.Location = New System.Drawing.Point(13, 145)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(195, 20)
        Me.label9.TabIndex = 26
        Me.label9.Text = "Battery 2's Level "
        '
        'tbSDKVer
        '
        Me.tbSDKVer.Location = New System.Drawing.Point(214, 42)
        Me.tbSDKVer.Name = "tbSDKVer"
        Me.tbSDKVer.Size = New System.Drawing.Size(167, 26)
        Me.tbSDKVer.TabIndex = 20
        '
        'tbBackplaneID
        '
        Me.tbBackplaneID.Location = New System.Drawing.Point(214, 74)
        Me.tbBackplaneID.Name = "tbBackplaneID"
        Me.tbBackplaneID.Size = New System.Drawing.Size(167, 26)
        Me.tbBackplaneID.TabIndex = 23
        '
        'tbBattery1Lev
        '
        Me.tbBattery1Lev.Location = New System.Drawing.Point(214, 108)
        Me.tbBattery1Lev.Name = "tbBattery1Lev"
        Me.tbBattery1Lev.Size = New System.Drawing.Size(167, 26)
        Me.tbBattery1Lev.TabIndex = 24
        '
        'tbBattery2Lev
        '
        Me.tbBattery2Lev.Location = New System.Drawing.Point(214, 142)
        Me.tbBattery2Lev.Name = "tbBattery2Lev"
        Me.tbBattery2Lev.Size = New System.Drawing.Size(167, 26)
        Me.tbBattery2Lev.TabIndex = 25
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(402, 183)
        Me.Controls.Add(Me.tbBattery2Lev)
        Me.Controls.Add(Me.tbBattery1Lev)
        Me.Controls.Add(Me.tbBackplaneID)
        Me.Controls.Add(Me.tbSDKVer)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.tbSerialNum)
        Me.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Name = "Form1"
        Me.Text = "Device Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private tbSerialNum As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private tbSDKVer As System.Windows.Forms.TextBox
    Private tbBackplaneID As System.Windows.Forms.TextBox
    Private tbBattery1Lev As System.Windows.Forms.TextBox
    Private tbBattery2Lev As System.Windows.Forms.TextBox
End Class 'Form1
