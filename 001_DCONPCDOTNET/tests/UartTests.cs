/*
 * Checks the raw DCON.UART calls against a module process on COM1, along with the error codes that
 * these calls and IO_Function return. Each test starts its own Module in a using block, opens the
 * port after the module exists and closes it before the module is disposed. The return codes seen
 * are 0 for success, 1 for a port that is not open, 3 when no complete reply arrives, and 10 for a
 * channel past the channel count.
 */
using System.Text;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DCON_PC_DOTNET.Tests
{
    public class UartTests
    {
        [Fact]
        public void Open_Com_then_Close_Com()
        {
            using (new Module(1, false, "01"))
            {
                Assert.Equal(0, DCON.UART.Open_Com(1, 9600, 8, 0, 1));
                Assert.Equal(0, DCON.UART.Close_Com(1));
                // A second close of the same port returns 1, the same code as using a port that
                // was never opened.
                Assert.Equal(1, DCON.UART.Close_Com(1));
            }
        }

        [Fact]
        public void Send_Receive_Cmd_and_Send_Cmd_then_Receive_Cmd_exchange_a_command()
        {
            using (var module = new Module(1, false, "01"))
            {
                DCON.UART.Open_Com(1, 9600, 8, 0, 1);
                var reply = new byte[64];
                uint t;
                module.Set("di 01 5");
                // Commands passed to the Cmd calls end in a NUL, and the reply is a '>' followed
                // by 16 hex digits of the input word.
                Assert.Equal(0, DCON.UART.Send_Receive_Cmd(1, Encoding.ASCII.GetBytes("@01\0"), reply, 100, 0, out t));
                Assert.Equal(">0000000000000005", Encoding.ASCII.GetString(reply, 0, 17));
                module.Set("di 01 A0");
                Assert.Equal(0, DCON.UART.Send_Cmd(1, Encoding.ASCII.GetBytes("@01\0"), 0));
                Assert.Equal(0, DCON.UART.Receive_Cmd(1, reply, 100, 0, out t));
                // Receive_Cmd leaves a NUL after the reply, at index 17.
                Assert.Equal(">00000000000000A0\0", Encoding.ASCII.GetString(reply, 0, 18));
                DCON.UART.Close_Com(1);
            }
        }

        [Fact]
        public void Send_Binary_then_Receive_Binary_move_raw_bytes()
        {
            using (var module = new Module(1, false, "01"))
            {
                DCON.UART.Open_Com(1, 115200, 8, 0, 1);
                var command = Encoding.ASCII.GetBytes("@01\r");
                var reply = new byte[18];
                uint t;
                module.Set("di 01 C3");
                // The binary calls carry the carriage return as data, so the 18 bytes read include
                // it.
                Assert.Equal(0, DCON.UART.Send_Binary(1, command, command.Length));
                Assert.Equal(0, DCON.UART.Receive_Binary(1, reply, 100, 18, out t));
                Assert.Equal(">00000000000000C3\r", Encoding.ASCII.GetString(reply));
                Assert.Equal(0, DCON.UART.Send_Binary(1, command, command.Length));
                // Asking for 19 bytes when the module sends 18 returns 3.
                Assert.Equal(3, DCON.UART.Receive_Binary(1, new byte[19], 100, 19, out t));
                DCON.UART.Close_Com(1);
            }
        }

        [Fact]
        public void Errors_before_Open_Com_from_an_address_nobody_serves_and_with_checksum()
        {
            uint t;
            var reply = new byte[64];
            Assert.Equal(1, DCON.UART.Send_Receive_Cmd(9, Encoding.ASCII.GetBytes("@01\0"), reply, 100, 0, out t));
            Assert.Equal(1, DCON.IO_Function.Write_DO(9, 1, -1, 8, 1, 0, 100));
            using (var module = new Module(1, true, "01"))
            {
                DCON.UART.Open_Com(1, 9600, 8, 0, 1);
                uint di;
                // With the checksum module, address 2 gets no answer and a request without
                // checksum gets none either; both return 3.
                Assert.Equal(3, DCON.IO_Function.Read_DI(1, 2, -1, 8, 1, 100, out di));
                Assert.Equal(3, DCON.IO_Function.Read_DI(1, 1, -1, 8, 0, 100, out di));
                module.Set("di 01 3C");
                Assert.Equal(0, DCON.IO_Function.Read_DI(1, 1, -1, 8, 1, 100, out di));
                Assert.Equal(0x3Cu, di);
                Assert.Equal(0, DCON.UART.Send_Receive_Cmd(1, Encoding.ASCII.GetBytes("@01\0"), reply, 100, 1, out t));
                Assert.Equal(">000000000000003C\0", Encoding.ASCII.GetString(reply, 0, 18));
                float ao;
                // Channel 9 of an 8-channel module returns 10.
                Assert.Equal(10, DCON.IO_Function.Read_AO(1, 1, -1, 9, 8, 1, 100, out ao));
                DCON.UART.Close_Com(1);
            }
        }
    }
}
