' Three button handlers drive a device through the DCON library: one opens port 7, one closes it,
' and one reads input and output states over that port and shows them in hex. Reading expects the
' port to be open.
Imports DCON_PC_DOTNET

Public Class Form1

    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click
        DCON.UART.Open_Com(7, 9600, 8, 0, 1)
    End Sub

    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click
        DCON.UART.Close_Com(7)
    End Sub

    Private Sub ReadDIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadDIO.Click
        Dim Read_Status As Integer
        Dim Data_Buffer_DI As UInteger
        Dim Data_Buffer_DO As UInteger
        Read_Status = DCON.IO_Function.Read_DIO(7, 1, -1, 4, 8, 0, 100, Data_Buffer_DI, Data_Buffer_DO)
        ' On a nonzero status the text boxes keep their previous values.
        If (Read_Status <> 0) Then
            MessageBox.Show("Error " + Read_Status.ToString())
        Else
            txtDIValue.Text = Hex(Data_Buffer_DI)
            txtDOValue.Text = Hex(Data_Buffer_DO)
        End If
    End Sub
End Class
