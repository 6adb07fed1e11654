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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ReadDIO = New System.Windows.Forms.Button
        Me.txtDOValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDIValue = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Close_Com = New System.Windows.Forms.Button
        Me.Open_Com = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.Controls.Add(Me.ReadDIO)
        Me.Panel2.Controls.Add(Me.txtDOValue)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtDIValue)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Location = New System.Drawing.Point(175, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(168, 110)
        Me.Panel2.TabIndex = 3
        '
        'ReadDIO
        '
        Me.ReadDIO.Location = New System.Drawing.Point(26, 69)
        Me.ReadDIO.Name = "ReadDIO"
        Me.ReadDIO.Size = New System.Drawing.Size(112, 31)
        Me.ReadDIO.TabIndex = 10
        Me.ReadDIO.Text = "Read DIO"
        '
        'txtDOValue
        '
        Me.txtDOValue.Location = New System.Drawing.Point(72, 36)
        Me.txtDOValue.Name = "txtDOValue"
        Me.txtDOValue.Size = New System.Drawing.Size(84, 22)
        Me.txtDOValue.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 18)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "DO Value"
        '
        'txtDIValue
        '
        Me.txtDIValue.Location = New System.Drawing.Point(72, 7)
        Me.txtDIValue.Name = "txtDIValue"
        Me.txtDIValue.Size = New System.Drawing.Size(84, 22)
        Me.txtDIValue.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 19)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "DI Value"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 196)
        Me.Panel1.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(19, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Timeout: 100"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(21, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 21)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Checksum: 0"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(18, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 23)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "DO Total Channel: 8"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 21)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "DI Total Channel: 4"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Slot: -1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Baudrate: 9600"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Address: 3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Comport: 7"
        '
        'Close_Com
        '
        Me.Close_Com.Location = New System.Drawing.Point(201, 202)
        Me.Close_Com.Name = "Close_Com"
        Me.Close_Com.Size = New System.Drawing.Size(91, 29)
        Me.Close_Com.TabIndex = 5
        Me.Close_Com.Text = "Close Com"
        '
        'Open_Com
        '
        Me.Open_Com.Location = New System.Drawing.Point(71, 202)
        Me.Open_Com.Name = "Open_Com"
        Me.Open_Com.Size = New System.Drawing.Size(92, 29)
        Me.Open_Com.TabIndex = 2
        Me.Open_Com.Text = "Open Com"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 239)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Close_Com)
        Me.Controls.Add(Me.Open_Com)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ReadDIO As System.Windows.Forms.Button
    Friend WithEvents txtDOValue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDIValue As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Close_Com As System.Windows.Forms.Button
    Friend WithEvents Open_Com As System.Windows.Forms.Button

End Class
