Partial Class Form1
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.button1 = New System.Windows.Forms.Button()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        ' 
        ' panel1
        ' 
        Me.panel1.Location = New System.Drawing.Point(3, 3)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(528, 137)
        ' 
        ' button1
        ' 
        Me.button1.Font = New System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular)
        Me.button1.Location = New System.Drawing.Point(241, 146)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(290, 48)
        Me.button1.TabIndex = 1
        Me.button1.Text = "Get DIP Switch Value in Hex Format"
        ' 
        ' textBox1
        ' 
        Me.textBox1.Font = New System.Drawing.Font("Tahoma", 24F, System.Drawing.FontStyle.Regular)
        Me.textBox1.Location = New System.Drawing.Point(6, 146)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(229, 45)
        Me.textBox1.TabIndex = 2
        ' 
        ' Form1
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96F, 96F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(536, 203)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.panel1)
        Me.Font = New System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular)
        Me.Name = "Form1"
        Me.Text = "DIP Demo"
        Me.ResumeLayout(False)
    End Sub

#End Region

    Private WithEvents panel1 As Panel
    Private WithEvents button1 As Button
    Private textBox1 As TextBox
End Class
