Imports DCON_PC_DOTNET

Public Class Form1

    ''' <summary>
    ''' Read and Clear both use port 7, so this must run before either of them.
    ''' </summary>
    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click
        'Open commport 7, baudrate= 9600, data bit = 8, parity bit = 0, stop bt = 1
        DCON.UART.Open_Com(7, 9600, 8, 0, 1)
    End Sub

    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click
        'Close commport 7
        DCON.UART.Close_Com(7)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        '***********************************************************
        'commport = 7
        'address = 1
        'slot = -1
        'In normal case the parameter of slot must be setting to be -1
        'In multi-slot case, the parameter of slot must be setting to be "8000+slot" 
        'channel = 0 
        'mStimeout = 100 ms
        DCON.IO_Function.Clear_DIO_Latch(7, 1, -1, 0, 100)
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        '***********************************************************
        'commport = 7
        'address = 1
        'slot = -1
        'In normal case the parameter of slot must be setting to be -1
        'In multi-slot case, the parameter of slot must be setting to be "8000+slot"
        'DI total channels = 4
        'channel = 0 
        'mStimeout = 100 ms
        Dim lDI_LatchedValue As UInteger
        Dim lDO_LatchedValue As UInteger

        Dim nRet As Integer

        ' Port, address, slot and timeout must match the values shown on the panel labels.
        nRet = DCON.IO_Function.Read_DIO_Latch(7, 1, -1, 4, 8, True, 0, 100, lDI_LatchedValue, lDO_LatchedValue)
        ' Zero means success; on any other code the text box keeps its previous value.
        If nRet <> 0 Then
            MessageBox.Show("Error " + CStr(nRet))
        Else
            ' Example: a latch value of 10 shows as "A".
            TxtDILatched.Text = Hex(lDI_LatchedValue)
        End If

    End Sub

End Class
