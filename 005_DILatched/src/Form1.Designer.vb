<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Clear_Latched = New System.Windows.Forms.Button
        Me.Latched_Vlaue = New System.Windows.Forms.Button
        Me.TxtValue = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Close_Com = New System.Windows.Forms.Button
        Me.Open_Com = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Clear_Latched
        '
        Me.Clear_Latched.Location = New System.Drawing.Point(158, 111)
        Me.Clear_Latched.Name = "Clear_Latched"
        Me.Clear_Latched.Size = New System.Drawing.Size(113, 24)
        Me.Clear_Latched.TabIndex = 16
        Me.Clear_Latched.Text = "Clear DI Latched"
        Me.Clear_Latched.UseVisualStyleBackColor = True
        '
        'Latched_Vlaue
        '
        Me.Latched_Vlaue.Location = New System.Drawing.Point(157, 73)
        Me.Latched_Vlaue.Name = "Latched_Vlaue"
        Me.Latched_Vlaue.Size = New System.Drawing.Size(115, 26)
        Me.Latched_Vlaue.TabIndex = 15
        Me.Latched_Vlaue.Text = "Read DI Latched"
        Me.Latched_Vlaue.UseVisualStyleBackColor = True
        '
        'TxtValue
        '
        Me.TxtValue.Location = New System.Drawing.Point(199, 41)
        Me.TxtValue.Name = "TxtValue"
        Me.TxtValue.Size = New System.Drawing.Size(73, 22)
        Me.TxtValue.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(150, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 30)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Latched Value"
        '
        'Close_Com
        '
        Me.Close_Com.Location = New System.Drawing.Point(174, 198)
        Me.Close_Com.Name = "Close_Com"
        Me.Close_Com.Size = New System.Drawing.Size(88, 26)
        Me.Close_Com.TabIndex = 12
        Me.Close_Com.Text = "Close Com"
        Me.Close_Com.UseVisualStyleBackColor = True
        '
        'Open_Com
        '
        Me.Open_Com.Location = New System.Drawing.Point(51, 198)
        Me.Open_Com.Name = "Open_Com"
        Me.Open_Com.Size = New System.Drawing.Size(88, 26)
        Me.Open_Com.TabIndex = 11
        Me.Open_Com.Text = "Open Com"
        Me.Open_Com.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(143, 172)
        Me.Panel1.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "State: False"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(17, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Timeout: 100"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(19, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 21)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Checksum: 0"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 21)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Total Channel: 16"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 70)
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
        Me.Label2.Text = "Address: 1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Comport: 7"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 228)
        Me.Controls.Add(Me.Clear_Latched)
        Me.Controls.Add(Me.Latched_Vlaue)
        Me.Controls.Add(Me.TxtValue)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Close_Com)
        Me.Controls.Add(Me.Open_Com)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Clear_Latched As System.Windows.Forms.Button
    Friend WithEvents Latched_Vlaue As System.Windows.Forms.Button
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Close_Com As System.Windows.Forms.Button
    Friend WithEvents Open_Com As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
