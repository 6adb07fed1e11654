' Four button handlers drive a device through the DCON library: they open the port, read the
' latched digital inputs, clear the latch and close the port. Every call passes 7 as its first
' argument, and the read and clear both pass 1, -1, 0 and 100. Changing one of these in one
' handler means changing it in the others. The handlers share no other state.
Imports System
Public Class Form1

#Region "Open_Com_Click"
    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click
        DCON_PC_DOTNET.DCON.UART.Open_Com(7, 9600, 8, 0, 1)
    End Sub
#End Region

#Region "Latched_Vlaue_Click"
    Private Sub Latched_Vlaue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Latched_Vlaue.Click
        Dim ret As Integer
        Dim Value As UInt32

        ret = DCON_PC_DOTNET.DCON.IO_Function.Read_DI_Latch(7, _
                                                                1, _
                                                                -1, _
                                                                16, _
                                                                False, _
                                                                0, _
                                                                100, Value)
        ' Any nonzero return is shown as an error code, and Value is displayed only when the call
        ' returns 0.
        If ret <> 0 Then
            MessageBox.Show("Error " + ret.ToString())
        Else
            ' Hex gives uppercase digits without leading zeros, so a value of 255 shows as FF.
            TxtValue.Text = Hex(Value)

        End If
        
    End Sub

#End Region
    
#Region "Close_Com_Click"
    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click
        DCON_PC_DOTNET.DCON.UART.Close_Com(7)
    End Sub
#End Region
    
#Region "Clear_Latched_Click"
    Private Sub Clear_Latched_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Latched.Click
        ' The return value is ignored, so a failed clear shows no message.
        DCON_PC_DOTNET.DCON.IO_Function.Clear_DIO_Latch(7, _
                                                            1, _
                                                            -1, _
                                                            0, _
                                                            100)
    End Sub
#End Region

End Class
