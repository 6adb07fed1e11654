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
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtCN = New System.Windows.Forms.TextBox
        Me.Clear_DI_Counter = New System.Windows.Forms.Button
        Me.Read_DI_Counter = New System.Windows.Forms.Button
        Me.TxtCV = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Close_Com = New System.Windows.Forms.Button
        Me.Open_Com = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(139, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 25)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Channel Number"
        '
        'TxtCN
        '
        Me.TxtCN.Location = New System.Drawing.Point(189, 14)
        Me.TxtCN.Name = "TxtCN"
        Me.TxtCN.Size = New System.Drawing.Size(93, 22)
        Me.TxtCN.TabIndex = 21
        Me.TxtCN.Text = "0"
        '
        'Clear_DI_Counter
        '
        Me.Clear_DI_Counter.Location = New System.Drawing.Point(161, 137)
        Me.Clear_DI_Counter.Name = "Clear_DI_Counter"
        Me.Clear_DI_Counter.Size = New System.Drawing.Size(106, 29)
        Me.Clear_DI_Counter.TabIndex = 20
        Me.Clear_DI_Counter.Text = "Clear DI Counter"
        Me.Clear_DI_Counter.UseVisualStyleBackColor = True
        '
        'Read_DI_Counter
        '
        Me.Read_DI_Counter.Location = New System.Drawing.Point(161, 103)
        Me.Read_DI_Counter.Name = "Read_DI_Counter"
        Me.Read_DI_Counter.Size = New System.Drawing.Size(108, 28)
        Me.Read_DI_Counter.TabIndex = 19
        Me.Read_DI_Counter.Text = "Read DI Counter"
        Me.Read_DI_Counter.UseVisualStyleBackColor = True
        '
        'TxtCV
        '
        Me.TxtCV.Location = New System.Drawing.Point(189, 46)
        Me.TxtCV.Name = "TxtCV"
        Me.TxtCV.Size = New System.Drawing.Size(93, 22)
        Me.TxtCV.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(140, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 29)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Counter Value"
        '
        'Close_Com
        '
        Me.Close_Com.Location = New System.Drawing.Point(170, 183)
        Me.Close_Com.Name = "Close_Com"
        Me.Close_Com.Size = New System.Drawing.Size(84, 36)
        Me.Close_Com.TabIndex = 14
        Me.Close_Com.Text = "Close Com"
        Me.Close_Com.UseVisualStyleBackColor = True
        '
        'Open_Com
        '
        Me.Open_Com.Location = New System.Drawing.Point(30, 183)
        Me.Open_Com.Name = "Open_Com"
        Me.Open_Com.Size = New System.Drawing.Size(87, 36)
        Me.Open_Com.TabIndex = 13
        Me.Open_Com.Text = "Open Com"
        Me.Open_Com.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(133, 167)
        Me.Panel1.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(18, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Timeout: 100"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(18, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 21)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Checksum: 0"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 23)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Total Channel: 16"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Slot: -1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Baudrate: 9600"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Comport: 7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Address: 5"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 232)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtCN)
        Me.Controls.Add(Me.Clear_DI_Counter)
        Me.Controls.Add(Me.Read_DI_Counter)
        Me.Controls.Add(Me.TxtCV)
        Me.Controls.Add(Me.Label5)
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtCN As System.Windows.Forms.TextBox
    Friend WithEvents Clear_DI_Counter As System.Windows.Forms.Button
    Friend WithEvents Read_DI_Counter As System.Windows.Forms.Button
    Friend WithEvents TxtCV As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Close_Com As System.Windows.Forms.Button
    Friend WithEvents Open_Com As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
