Option Strict Off
Option Explicit On
Imports DCON_PC_DOTNET

Partial Public Class Form1

    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click
        'Com_port:com4, baudrate:115200, databits:8, parity:none, stopbit=1 

        Call DCON.UART.Open_Com(4, 115200, 8, 0, 1)

    End Sub

    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click

        ' Must close the same port number, 4, that Open_Com_Click opened.
        Call DCON.UART.Close_Com(4)

    End Sub

    ''' <summary>
    ''' The value is read with the decimal separator of the PC's current culture; empty or
    ''' non-numeric text is reported and nothing is written.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Wr_AO As Single

        If Not Single.TryParse(TextWrValue.Text, Wr_AO) Then
            MessageBox.Show("Invalid value  " + TextWrValue.Text)
            Exit Sub
        End If

        '寫入 AO value 
        Call DCON.IO_Function.Write_AO(4, 5, -1, 0, 4, Wr_AO, 0, 100)

    End Sub

    ''' <summary>
    ''' Uses the same port, address, slot and channel as Write_AO, so this reads back the channel
    ''' just written.
    ''' </summary>
    Private Sub Read_AO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Read_AO.Click

        Dim Rd_AO As Single

        '讀取"目前輸出值"，亦即剛剛設定的值，需要透過 K8 才讀得回來，K8系列才有 feedback function
        '以 Slot=-1, channel=0 讀取"目前輸出值"，注意：得到的值是 engineer unit
        Call DCON.IO_Function.Read_AO(4, 5, -1, 0, 4, 0, 100, Rd_AO)

        TextRdValue.Text = Convert.ToString(Rd_AO)

    End Sub

End Class
