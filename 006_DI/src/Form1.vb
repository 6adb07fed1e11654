Imports System.Convert
Imports DCON_PC_DOTNET.DCON

Public Class Form1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Sub Main()
        Call New Read_DI().Show()
        Application.Run(New Form1)
    End Sub


    ''' <summary>
    ''' Text is parsed as hexadecimal, so "FF" writes 255; empty or non-hex text is reported and
    ''' nothing is sent.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim DO_Value As UInt32

        Try
            DO_Value = Convert.ToUInt32(TextDOValue.Text, 16)
        Catch ex As Exception
            MessageBox.Show("Invalid hex value  " + TextDOValue.Text)
            Exit Sub
        End Try

        '          Write_DO  ComPort , Address , Slot , TotalChannel , Value ,  Checksum , Timeout 
        IO_Function.Write_DO(4, 1, -1, 8, DO_Value, 0, 100)

    End Sub

    Private Sub Open_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Com.Click

        ' Port 4 here must match the port used by Write_DO and Close_Com.
        DCON_PC_DOTNET.DCON.UART.Open_Com(4, 9600, 8, 0, 1)

    End Sub

    Private Sub Close_Com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Com.Click

        DCON_PC_DOTNET.DCON.UART.Close_Com(4)

    End Sub
End Class
