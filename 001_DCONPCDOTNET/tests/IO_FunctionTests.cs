/*
 * Drives each DCON.IO_Function call over COM1 against a module process that serves address 1,
 * feeding its inputs through Module.Set lines and checking both the zero return code and the value
 * read back. xUnit builds a fresh instance for each test. So the field initializer starts a new
 * module, the constructor opens the port, and Dispose closes the port before the module is killed.
 * Writes are checked by reading them back. Latch and counter tests check state built up over
 * several Set lines, so the order of the Set calls inside a test matters.
 */
using System;
using Xunit;

namespace DCON_PC_DOTNET.Tests
{
    /// <summary>Each test has COM1 open to a stand-in module at address 1.</summary>
    public class IO_FunctionTests : IDisposable
    {
        /// <summary>
        /// Field initializers run before the constructor body, so the module process exists and has
        /// set DCON_COM1 to its link before Open_Com is called.
        /// </summary>
        readonly Module module = new Module(1, false, "01");

        public IO_FunctionTests()
        {
            DCON.UART.Open_Com(1, 9600, 8, 0, 1);
        }

        public void Dispose()
        {
            // The port is closed before the module process is killed and its link deleted.
            DCON.UART.Close_Com(1);
            module.Dispose();
        }

        [Fact]
        public void Read_AI_All_and_Read_AI_give_the_channels_in_units_and_in_hex()
        {
            var all = new float[8];
            var hexAll = new short[8];
            float value;
            short hex;
            module.Set("ai 01 0 2.5");
            module.Set("ai 01 3 -5");
            // The argument after the channel count is the checksum flag, 0 here to match a module
            // started without checksum; the checksum test shows that a mismatch gets no reply.
            Assert.Equal(0, DCON.IO_Function.Read_AI_All(1, 1, -1, 0, 100, all));
            Assert.Equal(new float[] { 2.5f, 0, 0, -5f, 0, 0, 0, 0 }, all);
            // Hex values are the units scaled by 32768/10: 2.5 gives 8192 and -5 gives -16384,
            // while channels never set read 0.
            Assert.Equal(0, DCON.IO_Function.Read_AI_All_Hex(1, 1, -1, 0, 100, hexAll));
            Assert.Equal(new short[] { 8192, 0, 0, -16384, 0, 0, 0, 0 }, hexAll);
            // Read_AI takes one channel, here 3 of 8, and returns the same -5 that Read_AI_All put
            // in slot 3.
            Assert.Equal(0, DCON.IO_Function.Read_AI(1, 1, -1, 3, 8, 0, 100, out value));
            Assert.Equal(-5f, value);
            Assert.Equal(0, DCON.IO_Function.Read_AI_Hex(1, 1, -1, 0, 8, 0, 100, out hex));
            Assert.Equal(8192, hex);
        }

        [Fact]
        public void Write_AO_then_Read_AO_gives_the_value_back()
        {
            float value;
            // Both a positive and a negative value are written, so a sign lost in the round trip
            // fails the second pass.
            foreach (float written in new[] { 4.25f, -7.5f })
            {
                Assert.Equal(0, DCON.IO_Function.Write_AO(1, 1, -1, 2, 4, written, 0, 100));
                Assert.Equal(0, DCON.IO_Function.Read_AO(1, 1, -1, 2, 4, 0, 100, out value));
                Assert.Equal(written, value);
            }
        }

        [Fact]
        public void Read_DI_and_Read_DI_Bit_give_the_inputs_below_the_channel_count()
        {
            uint di;
            bool state;
            module.Set("di 01 1F5");
            // The word is masked to the channel count: 0x1F5 read as 8 channels loses bit 8 and
            // gives 0xF5, while 32 channels keep it.
            Assert.Equal(0, DCON.IO_Function.Read_DI(1, 1, -1, 8, 0, 100, out di));
            Assert.Equal(0xF5u, di);
            Assert.Equal(0, DCON.IO_Function.Read_DI(1, 1, -1, 32, 0, 100, out di));
            Assert.Equal(0x1F5u, di);
            // 0xF5 is 1111 0101, so bit 2 is set and bit 1 is clear.
            Assert.Equal(0, DCON.IO_Function.Read_DI_Bit(1, 1, -1, 2, 8, 0, 100, out state));
            Assert.True(state);
            Assert.Equal(0, DCON.IO_Function.Read_DI_Bit(1, 1, -1, 1, 8, 0, 100, out state));
            Assert.False(state);
        }

        [Fact]
        public void Write_DO_and_Write_DO_Bit_then_Read_DO_and_Read_DO_Bit_give_the_outputs_back()
        {
            uint dout;
            bool state;
            Assert.Equal(0, DCON.IO_Function.Write_DO(1, 1, -1, 8, 0x81, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_DO(1, 1, -1, 8, 0, 100, out dout));
            Assert.Equal(0x81u, dout);
            // Bit writes change one output and keep the rest: 0x81 with bit 3 set and bit 0
            // cleared becomes 0x88.
            Assert.Equal(0, DCON.IO_Function.Write_DO_Bit(1, 1, -1, 3, 8, true, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Write_DO_Bit(1, 1, -1, 0, 8, false, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_DO(1, 1, -1, 8, 0, 100, out dout));
            Assert.Equal(0x88u, dout);
            Assert.Equal(0, DCON.IO_Function.Read_DO_Bit(1, 1, -1, 3, 8, 0, 100, out state));
            Assert.True(state);
            Assert.Equal(0, DCON.IO_Function.Read_DO_Bit(1, 1, -1, 0, 8, 0, 100, out state));
            Assert.False(state);
        }

        [Fact]
        public void Read_DIO_gives_both_words_and_their_bits_after_Write_DIO_and_Write_DIO_Bit()
        {
            uint di, dout;
            bool state;
            module.Set("di 01 9");
            // Write_DIO takes one count for the outputs, while the reads below take separate DI
            // and DO counts, 4 and 8.
            Assert.Equal(0, DCON.IO_Function.Write_DIO(1, 1, -1, 8, 0x42, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Write_DIO_Bit(1, 1, -1, 0, 8, true, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_DIO(1, 1, -1, 4, 8, 0, 100, out di, out dout));
            Assert.Equal(9u, di);
            // 0x42 with bit 0 set is 0x43, while the inputs keep the 9 set before the writes.
            Assert.Equal(0x43u, dout);
            // 9 is 1001, so DI bit 3 is set and bit 1 clear; 0x43 is 0100 0011, so DO bit 6 is set
            // and bit 2 clear.
            Assert.Equal(0, DCON.IO_Function.Read_DIO_DI_Bit(1, 1, -1, 3, 4, 8, 0, 100, out state));
            Assert.True(state);
            Assert.Equal(0, DCON.IO_Function.Read_DIO_DI_Bit(1, 1, -1, 1, 4, 8, 0, 100, out state));
            Assert.False(state);
            Assert.Equal(0, DCON.IO_Function.Read_DIO_DO_Bit(1, 1, -1, 6, 4, 8, 0, 100, out state));
            Assert.True(state);
            Assert.Equal(0, DCON.IO_Function.Read_DIO_DO_Bit(1, 1, -1, 2, 4, 8, 0, 100, out state));
            Assert.False(state);
        }

        [Fact]
        public void Read_DI_Latch_and_Read_DI_Latch_Bit_give_the_low_and_high_latches_until_Clear_DIO_Latch()
        {
            uint latched;
            bool state;
            module.Set("di 01 6");
            module.Set("di 01 3");
            // The flag picks the latch: true expects 7, each bit that the input values 6 or 3
            // raised, and false expects 4, bit 2, the only bit the step from 6 to 3 dropped.
            Assert.Equal(0, DCON.IO_Function.Read_DI_Latch(1, 1, -1, 16, true, 0, 100, out latched));
            Assert.Equal(7u, latched);
            Assert.Equal(0, DCON.IO_Function.Read_DI_Latch(1, 1, -1, 16, false, 0, 100, out latched));
            Assert.Equal(4u, latched);
            Assert.Equal(0, DCON.IO_Function.Read_DI_Latch_Bit(1, 1, -1, 2, 16, false, 0, 100, out state));
            Assert.True(state);
            Assert.Equal(0, DCON.IO_Function.Read_DI_Latch_Bit(1, 1, -1, 0, 16, false, 0, 100, out state));
            Assert.False(state);
            // Clearing resets the latches, so the high latch reads 0 although input 3 is still
            // present.
            Assert.Equal(0, DCON.IO_Function.Clear_DIO_Latch(1, 1, -1, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_DI_Latch(1, 1, -1, 16, true, 0, 100, out latched));
            Assert.Equal(0u, latched);
        }

        [Fact]
        public void Read_DIO_Latch_and_Read_DIO_Latch_Bit_give_both_latches_and_their_bits()
        {
            uint di, dout;
            var diBits = new byte[32];
            var doBits = new byte[32];
            module.Set("di 01 5");
            // The return code is not checked here; the latch reads below depend on this write
            // setting outputs 4 and 5.
            DCON.IO_Function.Write_DO(1, 1, -1, 8, 0x30, 0, 100);
            Assert.Equal(0, DCON.IO_Function.Read_DIO_Latch(1, 1, -1, 4, 8, true, 0, 100, out di, out dout));
            Assert.Equal(5u, di);
            Assert.Equal(0x30u, dout);
            // The Bit variant spreads the same latches into one byte per channel, bit 0 first: 5
            // gives 1,0,1,0 and 0x30 gives ones at channels 4 and 5.
            Assert.Equal(0, DCON.IO_Function.Read_DIO_Latch_Bit(1, 1, -1, 4, 8, true, 0, 100, diBits, doBits));
            Assert.Equal(new byte[] { 1, 0, 1, 0 }, new ArraySegment<byte>(diBits, 0, 4));
            Assert.Equal(new byte[] { 0, 0, 0, 0, 1, 1, 0, 0 }, new ArraySegment<byte>(doBits, 0, 8));
        }

        [Fact]
        public void Read_DI_Counter_counts_rising_edges_and_pulses_until_Clear_DI_Counter()
        {
            uint count;
            module.Set("di 01 1");
            module.Set("di 01 0");
            module.Set("di 01 1");
            // Input 0 went 1, 0, 1, which is two rising edges, so the count is 2; the pulse line
            // then adds 5 to reach 7.
            Assert.Equal(0, DCON.IO_Function.Read_DI_Counter(1, 1, -1, 0, 16, 0, 100, out count));
            Assert.Equal(2u, count);
            module.Set("pulse 01 0 5");
            Assert.Equal(0, DCON.IO_Function.Read_DI_Counter(1, 1, -1, 0, 16, 0, 100, out count));
            Assert.Equal(7u, count);
            Assert.Equal(0, DCON.IO_Function.Clear_DI_Counter(1, 1, -1, 0, 16, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_DI_Counter(1, 1, -1, 0, 16, 0, 100, out count));
            Assert.Equal(0u, count);
        }

        [Fact]
        public void Read_Counter_and_Read_Counter_Overflow_show_a_wrap_until_Clear_Counter()
        {
            uint count;
            short overflow;
            // 4294967295 is uint.MaxValue, so the counter sits at its top without having wrapped
            // yet.
            module.Set("pulse 01 4 4294967295");
            Assert.Equal(0, DCON.IO_Function.Read_Counter(1, 1, -1, 4, 0, 100, out count));
            Assert.Equal(4294967295u, count);
            Assert.Equal(0, DCON.IO_Function.Read_Counter_Overflow(1, 1, -1, 4, 0, 100, out overflow));
            Assert.Equal(0, overflow);
            // Three more pulses wrap it: 4294967295 + 3 is 2^32 + 2, read back as 2 with the
            // overflow flag at 1.
            module.Set("pulse 01 4 3");
            Assert.Equal(0, DCON.IO_Function.Read_Counter(1, 1, -1, 4, 0, 100, out count));
            Assert.Equal(2u, count);
            Assert.Equal(0, DCON.IO_Function.Read_Counter_Overflow(1, 1, -1, 4, 0, 100, out overflow));
            Assert.Equal(1, overflow);
            // Clear_Counter resets both the count and the overflow flag.
            Assert.Equal(0, DCON.IO_Function.Clear_Counter(1, 1, -1, 4, 0, 100));
            Assert.Equal(0, DCON.IO_Function.Read_Counter(1, 1, -1, 4, 0, 100, out count));
            Assert.Equal(0u, count);
            Assert.Equal(0, DCON.IO_Function.Read_Counter_Overflow(1, 1, -1, 4, 0, 100, out overflow));
            Assert.Equal(0, overflow);
        }
    }
}
