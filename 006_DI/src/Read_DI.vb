Imports DCON_PC_DOTNET.DCON
Public Class Read_DI

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ' Open com port
#Region " User Define area "

    ''' <summary>
    ''' The DI read below also uses port 4, so this must run before it.
    ''' </summary>
    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click
        ' Com port: Com4
        ' Baudrate: 115200
        ' Data Bit: 8
        ' parity: No Parity(0)
        ' Stop Bit: 1 Bit(0)
        UART.Open_Com(&H4, 115200, 8, 0, 1)
    End Sub

    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click
        ' Must name the same port 4 that Open_Com_Click opened.
        UART.Close_Com(&H4)
    End Sub

    'Read 32 channel 
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Slot: -1  No slot mode is used
        ' Address: 3
        ' Com port: Com4
        ' Checksum disable
        '32 channel
        Dim DI_Value As UInt32
        'read only DI value
        Call IO_Function.Read_DI(&H4, 3, -1, 32, 0, 100, DI_Value)
        ' Hex drops leading zeros, so the 32 channels show as up to eight hex digits.
        TextDIValue.Text = Hex(DI_Value)
    End Sub
#End Region

End Class
