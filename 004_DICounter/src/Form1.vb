Imports DCON_PC_DOTNET

Public Class Form1
    Private Sub Open_Com_Click(sender As Object, e As EventArgs) Handles Open_Com.Click
        ' Port 4 is the port number every read, clear and close call below passes first, so this
        ' must run before the counter buttons are used.
        DCON.UART.Open_Com(4, 115200, 8, 0, 1)
    End Sub

    Private Sub Close_Com_Click(sender As Object, e As EventArgs) Handles Close_Com.Click
        ' Releases port 4; it must be reopened before further counter calls.
        DCON.UART.Close_Com(4)
    End Sub

    Private Sub Read_DI_Counter_Click(sender As Object, e As EventArgs) Handles Read_DI_Counter.Click
        Dim value As UInt32
        Dim err As Integer
        Dim channel As Int16
        ' TryParse rejects text that is not a whole number within Int16 range, such as "abc" or
        ' "40000", so the library only receives a parsed channel.
        If Not Int16.TryParse(TxtCN.Text, channel) Then
            MessageBox.Show("Invalid channel number  " + TxtCN.Text)
            Exit Sub
        End If
        err = DCON.IO_Function.Read_DI_Counter(4, 5, -1, channel, 16, 0, 100, value)
        ' Any nonzero return is shown as an error code; only a zero return writes the count into
        ' TxtCV.
        If (err <> 0) Then
            MessageBox.Show("Error Code  " + err.ToString)
        Else
            TxtCV.Text = value.ToString
        End If
    End Sub

    Private Sub Clear_DI_Counter_Click(sender As Object, e As EventArgs) Handles Clear_DI_Counter.Click
        Dim value As Int32
        Dim err As Integer
        Dim channel As Int16
        If Not Int16.TryParse(TxtCN.Text, channel) Then
            MessageBox.Show("Invalid channel number  " + TxtCN.Text)
            Exit Sub
        End If
        ' Uses the same arguments as the read, so the read-back reports the channel just cleared.
        err = DCON.IO_Function.Clear_DI_Counter(4, 5, -1, channel, 16, 0, 100)
        If (err <> 0) Then
            MessageBox.Show("Error Code  " + err.ToString)
        Else
            ' Reading back after a successful clear shows the count the module now holds, which
            ' confirms the reset; a failed read-back shows its error code instead.
            err = DCON.IO_Function.Read_DI_Counter(4, 5, -1, channel, 16, 0, 100, value)
            If (err <> 0) Then
                MessageBox.Show("Error Code  " + err.ToString)
            Else
                TxtCV.Text = value.ToString

                MessageBox.Show("Clear success !!")
            End If
        End If
    End Sub
End Class
