<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents timer1 As System.Windows.Forms.Timer

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.timer1 = New System.Windows.Forms.Timer()
        Me.SuspendLayout()
        ' 
        ' label1
        ' 
        Me.label1.Font = New System.Drawing.Font("Tahoma", 24F, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(20, 25)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(63, 41)
        Me.label1.Text = "0"
        ' 
        ' label2
        ' 
        Me.label2.Font = New System.Drawing.Font("Tahoma", 16F, System.Drawing.FontStyle.Regular)
        Me.label2.Location = New System.Drawing.Point(89, 36)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(237, 30)
        Me.label2.Text = "seconds left to reboot."
        ' 
        ' button1
        ' 
        Me.button1.Font = New System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular)
        Me.button1.Location = New System.Drawing.Point(332, 25)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(86, 27)
        Me.button1.TabIndex = 2
        Me.button1.Text = "Enable"
        ' 
        ' button2
        ' 
        Me.button2.Font = New System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular)
        Me.button2.Location = New System.Drawing.Point(332, 58)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(86, 27)
        Me.button2.TabIndex = 3
        Me.button2.Text = "Disable"
        ' 
        ' button3
        ' 
        Me.button3.Font = New System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular)
        Me.button3.Location = New System.Drawing.Point(20, 91)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(398, 33)
        Me.button3.TabIndex = 4
        Me.button3.Text = "Refresh: restart count-down process. "
        ' 
        ' Form1
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96F, 96F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(439, 140)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Name = "Form1"
        Me.Text = "WatchDog demo"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
