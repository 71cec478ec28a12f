<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label6 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.cbbSingleCh = New System.Windows.Forms.ComboBox
        Me.radioButton2 = New System.Windows.Forms.RadioButton
        Me.radioButton1 = New System.Windows.Forms.RadioButton
        Me.label5 = New System.Windows.Forms.Label
        Me.button2 = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.cbbChannel = New System.Windows.Forms.ComboBox
        Me.cbbSlot = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'label6
        '
        Me.label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.label6.Location = New System.Drawing.Point(16, 53)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(402, 20)
        Me.label6.TabIndex = 27
        Me.label6.Text = "Use DCON Utility to configure Data Format first."
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.label4.Location = New System.Drawing.Point(16, 127)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(92, 20)
        Me.label4.TabIndex = 28
        Me.label4.Text = "Single Ch = "
        '
        'cbbSingleCh
        '
        Me.cbbSingleCh.Location = New System.Drawing.Point(125, 127)
        Me.cbbSingleCh.Name = "cbbSingleCh"
        Me.cbbSingleCh.Size = New System.Drawing.Size(83, 20)
        Me.cbbSingleCh.TabIndex = 35
        '
        'radioButton2
        '
        Me.radioButton2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.radioButton2.Location = New System.Drawing.Point(311, 82)
        Me.radioButton2.Name = "radioButton2"
        Me.radioButton2.Size = New System.Drawing.Size(191, 29)
        Me.radioButton2.TabIndex = 34
        Me.radioButton2.Text = "2's complement (hex)"
        '
        'radioButton1
        '
        Me.radioButton1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.radioButton1.Location = New System.Drawing.Point(136, 82)
        Me.radioButton1.Name = "radioButton1"
        Me.radioButton1.Size = New System.Drawing.Size(169, 29)
        Me.radioButton1.TabIndex = 33
        Me.radioButton1.Text = "Engineering (float)"
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.label5.Location = New System.Drawing.Point(16, 87)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(104, 29)
        Me.label5.TabIndex = 36
        Me.label5.Text = "Data Format:"
        '
        'button2
        '
        Me.button2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.button2.Location = New System.Drawing.Point(16, 150)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(158, 49)
        Me.button2.TabIndex = 32
        Me.button2.Text = "Read AI all"
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.label3.Location = New System.Drawing.Point(214, 127)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(92, 20)
        Me.label3.TabIndex = 37
        Me.label3.Text = "AI Value = "
        '
        'cbbChannel
        '
        Me.cbbChannel.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.cbbChannel.Items.AddRange(New Object() {"2", "4", "7", "8", "10"})
        Me.cbbChannel.Location = New System.Drawing.Point(376, 9)
        Me.cbbChannel.Name = "cbbChannel"
        Me.cbbChannel.Size = New System.Drawing.Size(78, 26)
        Me.cbbChannel.TabIndex = 31
        '
        'cbbSlot
        '
        Me.cbbSlot.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.cbbSlot.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.cbbSlot.Location = New System.Drawing.Point(71, 9)
        Me.cbbSlot.Name = "cbbSlot"
        Me.cbbSlot.Size = New System.Drawing.Size(78, 26)
        Me.cbbSlot.TabIndex = 30
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.label2.Location = New System.Drawing.Point(195, 14)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(163, 20)
        Me.label2.TabIndex = 38
        Me.label2.Text = "Total Channel of AIs"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.label1.Location = New System.Drawing.Point(16, 14)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(49, 20)
        Me.label1.TabIndex = 39
        Me.label1.Text = "Slot"
        '
        'textBox1
        '
        Me.textBox1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.textBox1.Location = New System.Drawing.Point(323, 124)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(132, 26)
        Me.textBox1.TabIndex = 29
        Me.textBox1.Text = "0"
        '
        'button1
        '
        Me.button1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.button1.Location = New System.Drawing.Point(471, 115)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(158, 49)
        Me.button1.TabIndex = 26
        Me.button1.Text = "Read AI single"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 302)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.cbbSingleCh)
        Me.Controls.Add(Me.radioButton2)
        Me.Controls.Add(Me.radioButton1)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.cbbChannel)
        Me.Controls.Add(Me.cbbSlot)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.button1)
        Me.Name = "Form1"
        Me.Text = "87K ai demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents cbbSingleCh As System.Windows.Forms.ComboBox
    Private WithEvents radioButton2 As System.Windows.Forms.RadioButton
    Private WithEvents radioButton1 As System.Windows.Forms.RadioButton
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents cbbChannel As System.Windows.Forms.ComboBox
    Private WithEvents cbbSlot As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents button1 As System.Windows.Forms.Button

End Class
