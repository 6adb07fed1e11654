<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each program's jobs through its form's own buttons, against the stand-in module.</summary>
Public Class ProgramsTests

    <Fact>
    Public Sub AO_Write_AO_sends_the_text_to_channel_0()
        ' Port 4 with module address "05". The direct DCON calls below pass the same 4 and 5, so
        ' they reach the module the form opened.
        StandIn.Run(Of AO.Form1)(4, "05",
            Sub(form, m)
                Dim value As Single
                ' 3.25 is exactly representable as a Single, so the read-back can be compared to
                ' 3.25F with no tolerance.
                StandIn.Find(Of TextBox)(form, "TextWrValue").Text = "3.25"
                StandIn.Click(form, "Button1")
                ' A return of 0 is treated as success throughout. This call checks what the module
                ' holds, not what the form shows.
                Assert.Equal(0, DCON.IO_Function.Read_AO(4, 5, -1, 0, 4, 0, 100, value))
                Assert.Equal(3.25F, value)
                ' Empty text is reported and writes nothing.
                StandIn.Find(Of TextBox)(form, "TextWrValue").Text = ""
                ' True means another form opened during the click and the timer closed it, so the
                ' empty text was reported.
                Assert.True(StandIn.ClickClosingMessageBox(form, "Button1"))
                ' Reading 3.25 again shows the empty text wrote nothing over the earlier value.
                Assert.Equal(0, DCON.IO_Function.Read_AO(4, 5, -1, 0, 4, 0, 100, value))
                Assert.Equal(3.25F, value)
            End Sub)
    End Sub

    <Fact>
    Public Sub AO_Read_AO_shows_channel_0()
        StandIn.Run(Of AO.Form1)(4, "05",
            Sub(form, m)
                ' This gives the button a known value to read back. The text must come out as
                ' exactly "-1.5".
                DCON.IO_Function.Write_AO(4, 5, -1, 0, 4, -1.5F, 0, 100)
                StandIn.Click(form, "Read_AO")
                Assert.Equal("-1.5", StandIn.Find(Of TextBox)(form, "TextRdValue").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadDIO_Read_DIO_shows_the_DI_and_DO_words_in_hex()
        StandIn.Run(Of Read_DIO.Form1)(7, "01",
            Sub(form, m)
                ' The "di <address> <hex>" line sets the module's input word.
                m.Set("di 01 A")
                ' &H3C must show as "3C": uppercase hex with no prefix.
                DCON.IO_Function.Write_DO(7, 1, -1, 8, &H3C, 0, 100)
                StandIn.Click(form, "ReadDIO")
                ' A shows as "A", not "0A", so the form adds no padding.
                Assert.Equal("A", StandIn.Find(Of TextBox)(form, "txtDIValue").Text)
                Assert.Equal("3C", StandIn.Find(Of TextBox)(form, "txtDOValue").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DICounter_Read_DI_Counter_shows_the_count_of_the_channel_typed()
        StandIn.Run(Of DI_Counter.Form1)(4, "05",
            Sub(form, m)
                m.Set("pulse 05 0 12")
                m.Set("pulse 05 3 7")
                ' Nothing is typed yet, so this relies on TxtCN starting on channel 0, which holds
                ' 12. Channel 3 holds 7.
                StandIn.Click(form, "Read_DI_Counter")
                Assert.Equal("12", StandIn.Find(Of TextBox)(form, "TxtCV").Text)
                StandIn.Find(Of TextBox)(form, "TxtCN").Text = "3"
                StandIn.Click(form, "Read_DI_Counter")
                Assert.Equal("7", StandIn.Find(Of TextBox)(form, "TxtCV").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DILatched_Read_DI_Latched_shows_the_low_latch_in_hex_and_Clear_DI_Latched_clears_it()
        StandIn.Run(Of DI_Latched.Form1)(7, "01",
            Sub(form, m)
                Dim latched As UInteger
                ' The input goes FF then 5. The bits that fell are FF And Not 5 = FA, which the
                ' low latch must show.
                m.Set("di 01 FF")
                m.Set("di 01 5")
                StandIn.Click(form, "Latched_Vlaue")
                Assert.Equal("FA", StandIn.Find(Of TextBox)(form, "TxtValue").Text)
                StandIn.Click(form, "Clear_Latched")
                ' After Clear_Latched, reading the latch directly must give 0.
                Assert.Equal(0, DCON.IO_Function.Read_DI_Latch(7, 1, -1, 16, False, 0, 100, latched))
                Assert.Equal(0UI, latched)
            End Sub)
    End Sub

    <Fact>
    Public Sub DI_Write_DO_writes_the_hex_text_to_address_1()
        StandIn.Run(Of DI.Form1)(4, "01 03",
            Sub(form, m)
                Dim value As UInteger
                StandIn.Find(Of TextBox)(form, "TextDOValue").Text = "A5"
                StandIn.Click(form, "Button3")
                Assert.Equal(0, DCON.IO_Function.Read_DO(4, 1, -1, 8, 0, 100, value))
                Assert.Equal(&HA5UI, value)
                ' Empty text is reported and writes nothing.
                StandIn.Find(Of TextBox)(form, "TextDOValue").Text = ""
                ' Reading A5 again afterwards shows the empty text wrote nothing.
                Assert.True(StandIn.ClickClosingMessageBox(form, "Button3"))
                Assert.Equal(0, DCON.IO_Function.Read_DO(4, 1, -1, 8, 0, 100, value))
                Assert.Equal(&HA5UI, value)
            End Sub)
    End Sub

    <Fact>
    Public Sub DI_Read_DI_shows_the_32_bit_word_of_address_3_in_hex()
        StandIn.Run(Of DI.Read_DI)(4, "01 03",
            Sub(form, m)
                ' All 32 bits must appear, so the form may not cut the word to 16 or 8 bits.
                m.Set("di 03 DEADBEEF")
                StandIn.Click(form, "Button1")
                Assert.Equal("DEADBEEF", StandIn.Find(Of TextBox)(form, "TextDIValue").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DIODILatched_Read_shows_the_high_latch_in_hex_and_Clear_clears_it()
        StandIn.Run(Of DIO_DI_Latched.Form1)(7, "01",
            Sub(form, m)
                Dim latched As UInteger
                ' The input goes C then 0. Bits 2 and 3 were high, so the latch still shows C
                ' although the input now reads 0.
                m.Set("di 01 C")
                m.Set("di 01 0")
                StandIn.Click(form, "btnRead")
                Assert.Equal("C", StandIn.Find(Of TextBox)(form, "TxtDILatched").Text)
                StandIn.Click(form, "btnClear")
                ' After btnClear, the direct latch read must give 0.
                Assert.Equal(0, DCON.IO_Function.Read_DI_Latch(7, 1, -1, 4, True, 0, 100, latched))
                Assert.Equal(0UI, latched)
            End Sub)
    End Sub
End Class
