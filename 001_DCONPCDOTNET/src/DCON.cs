/*
 * Wraps two native libraries used to talk to I/O modules over numbered serial ports. The nested
 * I7K87K class declares the DCON_PC.dll entry points for analog, digital, counter and latch I/O,
 * and UART exposes UART.dll calls for opening and closing a port and exchanging raw commands.
 * IO_Function gives simpler public wrappers that fill in fixed arguments (a data-format code, or a
 * zero channel count for the unused DI or DO side). They also allocate throw-away buffers for
 * outputs the caller does not want, and pick single channels out of the per-channel byte arrays.
 * Each IO_Function method returns the Int16 status code from its native call unchanged and keeps
 * no state between calls.
 */
using System;
using System.Runtime.InteropServices;

namespace DCON_PC_DOTNET
{
    /// <summary>
    /// All members are static, so nothing here needs an instance; callers use DCON.UART and
    /// DCON.IO_Function directly.
    /// </summary>
    public class DCON
    {
        static Int16[] iValue = new Int16[20];
        static float[] fValue = new float[20];
        static char[] cDI_BitValue = new char[31];
        static char[] cDO_BitValue = new char[31];
        static float[] WrfValue = new float[1];
        static byte[] DILatchedBit = new byte[32];
        static byte[] DOLatchedBit = new byte[32];

        /// <summary>
        /// Has no access modifier, so as a nested class it is private to DCON: outside code reaches
        /// DCON_PC.dll only through IO_Function. Each import returns the native Int16 status code.
        /// </summary>
        class I7K87K
        {
            #region Analog Input Function

            /// <summary>
            /// Fills both caller arrays for all analog channels in one call. Byte, short and float
            /// arrays are blittable, so the marshaler pins them and values the native side writes
            /// land directly in the managed arrays. The wrappers pass a scratch array for whichever
            /// side they discard.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_AI_ALL")]
            public static extern Int16 DCON_Read_AI_ALL(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iCheckSum, Int16 iTimeOut, Int16 iDataformat, [In, Out] float[] fValue, [In, Out] Int16[] iValue);

            /// <summary>
            /// Reports one channel through two out values, a float and an Int16. The IO_Function
            /// wrappers pick which one to hand back by the iDataformat code they pass.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_AI")]
            public static extern Int16 DCON_Read_AI(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAI_TotalCh, Int16 iCheckSum, Int16 iTimeOut, Int16 iDataformat, out float fSingle_Value, out Int16 iSingle_Value);
            #endregion

            #region Digital Input and Digital Output Function
            /// <summary>
            /// Returns DI and DO states both as packed UInt32 values and as per-channel byte
            /// arrays. The wrappers read single channels by indexing those arrays directly.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_DIO")]
            public static extern Int16 DCON_Read_DIO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeOut, out UInt32 lDI_Value, out UInt32 lDO_Value, [In, Out] byte[] cDI_BitValue, [In, Out] byte[] cDO_BitValue);
            #endregion

            #region Analog Output Function
            /// <summary>
            /// Private import; the float crosses as a pointer because it is passed by ref.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Write_AO_DOTNET")]
            static extern Int16 DCON_Write_AO_DOTNET(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAO_TotalCh, ref float WrfValue, Int16 iCheckSum, Int16 iTimeOut);

            /// <summary>
            /// Forwards every argument unchanged to the private import and returns its status.
            /// Because WrfValue is ref, anything the native side writes back reaches the caller's
            /// variable.
            /// </summary>
            public static Int16 DCON_Write_AO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAO_TotalCh, ref float WrfValue, Int16 iCheckSum, Int16 iTimeOut)
            {
                Int16 iwError;
                iwError = DCON_Write_AO_DOTNET(cComport, iAddress, iSlot, iChannel, iAO_TotalCh, ref WrfValue, iCheckSum, iTimeOut);
                return iwError;
            }

            /// <summary>
            /// Reads back the value of one analog output channel into RdfValue.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_AO")]
            public static extern Int16 DCON_Read_AO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 AO_TotalCh, Int16 iCheckSum, Int16 iTimeOut, out float RdfValue);
            #endregion

            #region Digital Output Function
            /// <summary>
            /// Writes every output of the module at once from lDO_Value, while DCON_Write_DO_Bit
            /// below changes one channel and takes its level as an Int16.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Write_DO")]
            public static extern Int16 DCON_Write_DO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 DO_TotalCh, UInt32 lDO_Value, Int16 iCheckSum, Int16 iTimeOut);

            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Write_DO_Bit")]
            public static extern Int16 DCON_Write_DO_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 DO_TotalCh, Int16 iBitValue, Int16 iCheckSum, Int16 iTimeOut);
            #endregion

            #region DI Counter Function
            /// <summary>
            /// The DI counter calls take a DI channel count, unlike the plain counter calls further
            /// down, which take only the channel.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_DI_Counter")]
            public static extern Int16 DCON_Read_DI_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 DI_TotalCh, Int16 iCheckSum, Int16 iTimeOut, out UInt32 iCounter_Value);

            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Clear_DI_Counter")]
            public static extern Int16 DCON_Clear_DI_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 DI_TotalCh, Int16 iCheckSum, Int16 iTimeOut);
            #endregion

            #region Counter Function
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_Counter")]
            public static extern Int16 DCON_Read_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeOut, out UInt32 iCounter_Value);

            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Clear_Counter")]
            public static extern Int16 DCON_Clear_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeOut);

            /// <summary>
            /// Reports the overflow state of one counter channel as an Int16 through iOverflow.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_Overflow")]
            public static extern Int16 DCON_Read_Overflow(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeOut, out Int16 iOverflow);
            #endregion

            #region Digital Latch Function
            /// <summary>
            /// Same shape as DCON_Read_DIO with an extra iLatchType. The wrappers build that value
            /// with Convert.ToInt16 from a Boolean, so they only ever send 0 or 1.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Read_DIO_Latch")]
            public static extern Int16 DCON_Read_DIO_Latch(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Int16 iLatchType, Int16 iCheckSum, Int16 iTimeOut, out UInt32 lDI_Latch_Value, out UInt32 lDO_Latch_Value, [In, Out] byte[] cDI__Latch_BitValue, [In, Out] byte[] cDO_Latch_BitValue);

            /// <summary>
            /// Takes no channel or channel-count arguments, only the port, address and slot.
            /// </summary>
            [DllImport("DCON_PC.dll", EntryPoint = "DCON_Clear_DIO_Latch")]
            public static extern Int16 DCON_Clear_DIO_Latch(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iCheckSum, Int16 iTimeOut);
            #endregion
        }

        /// <summary>
        /// Public bindings to UART.dll for opening and closing a port by number and for sending and
        /// receiving commands, with a checksum flag and a timeout on the receiving calls.
        /// </summary>
        public class UART
        {
            #region UART Function
            [DllImport("UART.dll", EntryPoint = "Open_Com")]
            public static extern Int16 Open_Com(byte cPort, UInt32 dwBaudrate, byte cData, byte cParity, byte cStop);

            [DllImport("UART.dll", EntryPoint = "Close_Com")]
            public static extern Int16 Close_Com(byte cPort);

            /// <summary>
            /// Sends Outbuf and reads the reply into Inbuf in one call; both arrays are pinned, so
            /// the reply is visible in Inbuf after return.
            /// </summary>
            [DllImport("UART.dll", EntryPoint = "Send_Receive_Cmd")]
            public static extern Int16 Send_Receive_Cmd(byte cPort, [In, Out] byte[] Outbuf, [In, Out] byte[] Inbuf, UInt32 wTimeOut, UInt32 wChksum, out UInt32 wT);

            [DllImport("UART.dll", EntryPoint = "Send_Cmd")]
            public static extern Int16 Send_Cmd(byte cPort, [In, Out] byte[] Outbuf, UInt32 wChksum);

            [DllImport("UART.dll", EntryPoint = "Receive_Cmd")]
            public static extern Int16 Receive_Cmd(byte cPort, [In, Out] byte[] Inbuf, UInt32 wTimeOut, UInt32 wChksum, out UInt32 wT);

            /// <summary>
            /// The number of bytes sent comes from iLen, not from Outbuf.Length, so iLen must not
            /// exceed the array length.
            /// </summary>
            [DllImport("UART.dll", EntryPoint = "Send_Binary")]
            public static extern Int16 Send_Binary(byte cPort, byte[] Outbuf, int iLen);

            /// <summary>
            /// Reads up to wLen bytes into Inbuf, waiting at most wTimeOut.
            /// </summary>
            [DllImport("UART.dll", EntryPoint = "Receive_Binary")]
            public static extern Int16 Receive_Binary(byte cPort, [In, Out] byte[] Inbuf, UInt32 wTimeOut, UInt32 wLen, out UInt32 wT);

            public static Int16 test()
            {
                return 1;
            }
            #endregion

        }

        /// <summary>
        /// Public wrappers over the private imports. Each one calls a single native function and
        /// returns its status code unchanged.
        /// </summary>
        public class IO_Function
        {
            #region AI Function
            /// <summary>
            /// Passes data format 0 and returns the float results in the caller's fAllValue. The
            /// Int16 results go into a local array that is discarded on return.
            /// </summary>
            public static Int16 Read_AI_All(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iCheckSum, Int16 iTimeout, float[] fAllValue)
            {
                // Sixteen entries of scratch space for the Int16 side of the reply.
                Int16[] iHexAllValue = new Int16[16];
                Int16 iwError;
                iwError = I7K87K.DCON_Read_AI_ALL(cComport, iAddress, iSlot, iCheckSum, iTimeout, 0, fAllValue, iHexAllValue);
                return iwError;
            }

            /// <summary>
            /// Mirror of Read_AI_All: passes data format 2, keeps the Int16 results in iAllValue
            /// and discards a local 16-entry float array.
            /// </summary>
            public static Int16 Read_AI_All_Hex(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iCheckSum, Int16 iTimeout, Int16[] iAllValue)
            {
                float[] fAllValue = new float[16];
                Int16 iwError;
                iwError = I7K87K.DCON_Read_AI_ALL(cComport, iAddress, iSlot, iCheckSum, iTimeout, 2, fAllValue, iAllValue);
                return iwError;
            }

            /// <summary>
            /// Uses format 0 and returns only the float value; the Int16 out value is dropped.
            /// </summary>
            public static Int16 Read_AI(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAI_TotalCh, Int16 iCheckSum, Int16 iTimeout, out float fSingleValue)
            {
                Int16 iSingleValue;
                Int16 iwError;
                iwError = I7K87K.DCON_Read_AI(cComport, iAddress, iSlot, iChannel, iAI_TotalCh, iCheckSum, iTimeout, 0, out fSingleValue, out iSingleValue);
                return iwError;
            }

            /// <summary>
            /// Uses format 2 and returns only the Int16 value; the float out value is dropped.
            /// </summary>
            public static Int16 Read_AI_Hex(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAI_TotalCh, Int16 iCheckSum, Int16 iTimeout, out Int16 iSingleValue)
            {
                float fSingleValue;
                Int16 iwError;
                iwError = I7K87K.DCON_Read_AI(cComport, iAddress, iSlot, iChannel, iAI_TotalCh, iCheckSum, iTimeout, 2, out fSingleValue, out iSingleValue);
                return iwError;
            }
            #endregion

            #region AO Function
            /// <summary>
            /// fSingleValue is a by-value parameter, so passing it by ref gives the native side a
            /// pointer to this local copy. Any write-back is lost and the caller's variable never
            /// changes.
            /// </summary>
            public static Int16 Write_AO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAO_TotalCh, float fSingleValue, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Write_AO(cComport, iAddress, iSlot, iChannel, iAO_TotalCh, ref fSingleValue, iCheckSum, iTimeout);
                return iwError;
            }

            /// <summary>
            /// Direct pass-through; fSingleValue is assigned by the native call.
            /// </summary>
            public static Int16 Read_AO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iAO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out float fSingleValue)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Read_AO(cComport, iAddress, iSlot, iChannel, iAO_TotalCh, iCheckSum, iTimeout, out fSingleValue);
                return iwError;
            }
            #endregion

            #region DI Function
            /// <summary>
            /// Sends a DO channel count of 0 and returns only the packed DI word. The DO word and
            /// both byte arrays are local and thrown away.
            /// </summary>
            public static Int16 Read_DI(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iCheckSum, Int16 iTimeout, out UInt32 lDI_Value)
            {
                UInt32 lDO_Value;//return 0
                byte[] cDI_BitValue = new byte[32];//return 0
                byte[] cDO_BitValue = new byte[32];//return 0
                Int16 iwError;
                // if iDI_TotalCh = 10 then Read_DI_Bit maximum index channel is 9
                // if iDO_TotalCh = 0 then  * cDO_BitValue[] must initialize to 0 for DIO_Function.DLL
                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, iDI_TotalCh, 0, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                return iwError;
            }

            /// <summary>
            /// Reads every DI channel, then returns the byte at iChannel. Convert.ToBoolean maps 0
            /// to false and any nonzero byte to true, so 1 gives true. The buffers are 32 bytes, so
            /// an iChannel outside 0 to 31 throws IndexOutOfRangeException after the device has
            /// already been queried. The state is taken whether or not the returned code reports
            /// success.
            /// </summary>
            public static Int16 Read_DI_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDI_TotalCh, Int16 iCheckSum, Int16 iTimeout, out Boolean bDICh_State)
            {
                UInt32 lDI_Value, lDO_Value;
                byte[] cDI_BitValue = new byte[32];
                byte[] cDO_BitValue = new byte[32];
                Int16 iwError;
                // if iDI_TotalCh = 10 then Read_DI_Bit maximum index channel is 9
                // if iDO_TotalCh = 0 then  * cDO_BitValue[] must initialize to 0 for DIO_Function.DLL
                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, iDI_TotalCh, 0, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);

                // Return each channel valus
                bDICh_State = Convert.ToBoolean(cDI_BitValue[iChannel]);
                return iwError;
            }
            #endregion

            #region DO Function
            /// <summary>
            /// Writes the whole output word in one call.
            /// </summary>
            public static Int16 Write_DO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDO_TotalCh, UInt32 lDO_Value, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Write_DO(cComport, iAddress, iSlot, iDO_TotalCh, lDO_Value, iCheckSum, iTimeout);
                return iwError;
            }

            /// <summary>
            /// Convert.ToInt16 turns true into 1 and false into 0 before the call, so a Boolean
            /// true asks for the channel to be set to 1.
            /// </summary>
            public static Int16 Write_DO_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDO_TotalCh, Boolean bBit, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Write_DO_Bit(cComport, iAddress, iSlot, iChannel, iDO_TotalCh, Convert.ToInt16(bBit), iCheckSum, iTimeout);
                return iwError;
            }

            /// <summary>
            /// Sends a DI channel count of 0 and returns only the packed DO word; everything else
            /// is local scratch.
            /// </summary>
            public static Int16 Read_DO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out UInt32 lDO_Value)
            {
                UInt32 lDI_Value;//return 0
                byte[] cDI_BitValue = new byte[32];//return 0
                byte[] cDO_BitValue = new byte[32];//return 0
                Int16 iwError;
                // if iDI_TotalCh = 10 then Read_DO_Bit maximum index channel is 9
                // if iDI_TotalCh = 0 then  * cDI_BitValue[] must initialize to 0 for DIO_Function.DLL
                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, 0, iDO_TotalCh, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                return iwError;
            }

            /// <summary>
            /// Reads the DO side only, with a DI channel count of 0, then takes one channel from
            /// the returned byte array.
            /// </summary>
            public static Int16 Read_DO_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out Boolean bDOCh_State)
            {
                UInt32 lDI_Value, lDO_Value;
                byte[] cDI_BitValue = new byte[32];
                byte[] cDO_BitValue = new byte[32];
                Int16 iwError;

                // if iDI_TotalCh = 10 then Read_DO_Bit maximum index channel is 9
                // if iDI_TotalCh = 0 then  * cDI_BitValue[] must initialize to 0 for DIO_Function.DLL
                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, 0, iDO_TotalCh, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                // Nonzero byte becomes true. iChannel must lie in 0 to 31 or the indexing throws,
                // and the value is read even when the call returned an error code.
                bDOCh_State = Convert.ToBoolean(cDO_BitValue[iChannel]);
                return iwError;
            }
            #endregion

            #region DIO Function
            /// <summary>
            /// Returns both packed words. The per-channel arrays are only scratch here and are
            /// discarded.
            /// </summary>
            public static Int16 Read_DIO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out UInt32 lDI_Value, out UInt32 lDO_Value)
            {
                Int16 iwError;
                byte[] cDI_BitValue = new byte[32];
                byte[] cDO_BitValue = new byte[32];


                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, iDI_TotalCh, iDO_TotalCh, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                return iwError;
            }

            /// <summary>
            /// Queries both DI and DO sides but returns a single DI channel. iDI_Channel indexes a
            /// 32-byte array, so it must stay within 0 to 31.
            /// </summary>
            public static Int16 Read_DIO_DI_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_Channel, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out Boolean bDICh_State)
            {
                UInt32 lDI_Value, lDO_Value;
                byte[] cDI_BitValue = new byte[32];
                byte[] cDO_BitValue = new byte[32];
                Int16 iwError;

                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, iDI_TotalCh, iDO_TotalCh, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                bDICh_State = Convert.ToBoolean(cDI_BitValue[iDI_Channel]);
                return iwError;
            }

            /// <summary>
            /// Same query as Read_DIO_DI_Bit, but the answer is taken from the DO byte array at
            /// iDO_Channel.
            /// </summary>
            public static Int16 Read_DIO_DO_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDO_Channel, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Int16 iCheckSum, Int16 iTimeout, out Boolean bDOCh_State)
            {
                UInt32 lDI_Value, lDO_Value;
                byte[] cDI_BitValue = new byte[32];
                byte[] cDO_BitValue = new byte[32];
                Int16 iwError;

                iwError = I7K87K.DCON_Read_DIO(cComport, iAddress, iSlot, iDI_TotalCh, iDO_TotalCh, iCheckSum, iTimeout, out lDI_Value, out lDO_Value, cDI_BitValue, cDO_BitValue);
                bDOCh_State = Convert.ToBoolean(cDO_BitValue[iDO_Channel]);
                return iwError;
            }

            /// <summary>
            /// Makes exactly the same native call as Write_DO with the same arguments, so the two
            /// methods behave identically.
            /// </summary>
            public static Int16 Write_DIO(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDO_TotalCh, UInt32 lDO_Value, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Write_DO(cComport, iAddress, iSlot, iDO_TotalCh, lDO_Value, iCheckSum, iTimeout);
                return iwError;
            }

            /// <summary>
            /// Identical to Write_DO_Bit, including the true-to-1, false-to-0 conversion of bBit.
            /// </summary>
            public static Int16 Write_DIO_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDO_TotalCh, Boolean bBit, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Write_DO_Bit(cComport, iAddress, iSlot, iChannel, iDO_TotalCh, Convert.ToInt16(bBit), iCheckSum, iTimeout);
                return iwError;
            }
            #endregion

            #region DI Latch Function
            /// <summary>
            /// iLowHigh goes to the native latch-type argument as 1 for true and 0 for false. Only
            /// the packed DI latch word is returned.
            /// </summary>
            public static Int16 Read_DI_Latch(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Boolean iLowHigh, Int16 iCheckSum, Int16 iTimeout, out UInt32 lDI_LatchedValue)
            {
                Int16 iwError;
                UInt32 lDO_LatchedValue;
                byte[] cDI_Latched_BitValue = new byte[32];
                byte[] cDO_Latched_BitValue = new byte[32];

                // iDO_TotalCh must be 0 for reading DI latch status 
                iwError = I7K87K.DCON_Read_DIO_Latch(cComport, iAddress, iSlot, iDI_TotalCh, 0, Convert.ToInt16(iLowHigh), iCheckSum, iTimeout
                                                , out lDI_LatchedValue, out lDO_LatchedValue, cDI_Latched_BitValue, cDO_Latched_BitValue);
                return iwError;
            }

            /// <summary>
            /// Reads the DI latch states with a DO count of 0 and returns the byte at iChannel as a
            /// Boolean. iChannel outside 0 to 31 throws, because the local buffers are 32 bytes.
            /// </summary>
            public static Int16 Read_DI_Latch_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDI_TotalCh, Boolean iLowHigh, Int16 iCheckSum, Int16 iTimeout, out Boolean bDICh_State)
            {
                UInt32 lDI_LatchedValue, lDO_LatchedValue;
                byte[] cDI_Latch_BitValue = new byte[32];
                byte[] cDO_Latch_BitValue = new byte[32];
                Int16 iwError;

                // iDO_TotalCh must be 0 for reading DI latch status 
                iwError = I7K87K.DCON_Read_DIO_Latch(cComport, iAddress, iSlot, iDI_TotalCh, 0, Convert.ToInt16(iLowHigh), iCheckSum, iTimeout, out lDI_LatchedValue, out lDO_LatchedValue
                                                , cDI_Latch_BitValue, cDO_Latch_BitValue);

                // Return each channel valus
                bDICh_State = Convert.ToBoolean(cDI_Latch_BitValue[iChannel]);
                return iwError;
            }

            /// <summary>
            /// Direct pass-through to the latch-clear import.
            /// </summary>
            public static Int16 Clear_DIO_Latch(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Clear_DIO_Latch(cComport, iAddress, iSlot, iCheckSum, iTimeout);
                return iwError;
            }

            /// <summary>
            /// Returns both packed latch words; the per-channel latch arrays are local and
            /// discarded.
            /// </summary>
            public static Int16 Read_DIO_Latch(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Boolean iLowHigh, Int16 iCheckSum, Int16 iTimeout, out UInt32 lDI_LatchedValue, out UInt32 lDO_LatchedValue)
            {
                Int16 iwError;
                byte[] cDI_Latched_BitValue = new byte[32];
                byte[] cDO_Latched_BitValue = new byte[32];

                iwError = I7K87K.DCON_Read_DIO_Latch(cComport, iAddress, iSlot, iDI_TotalCh, iDO_TotalCh, Convert.ToInt16(iLowHigh), iCheckSum, iTimeout
                                                , out lDI_LatchedValue, out lDO_LatchedValue, cDI_Latched_BitValue, cDO_Latched_BitValue);
                return iwError;
            }

            /// <summary>
            /// Unlike the other bit readers, this one passes the caller's arrays straight to the
            /// native call, which fills them in place. The packed words are discarded. The other
            /// latch wrappers in this class allocate 32 bytes for each of these parameters.
            /// </summary>
            public static Int16 Read_DIO_Latch_Bit(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iDI_TotalCh, Int16 iDO_TotalCh, Boolean iLowHigh, Int16 iCheckSum, Int16 iTimeout, byte[] DI_LatchedBit, byte[] DO_LatchedBit)
            {
                UInt32 DI_LatchedValue, DO_LatchedValue;
                Int16 iwError;
                iwError = I7K87K.DCON_Read_DIO_Latch(cComport, iAddress, iSlot, iDI_TotalCh, iDO_TotalCh, Convert.ToInt16(iLowHigh), iCheckSum, iTimeout, out DI_LatchedValue, out DO_LatchedValue, DI_LatchedBit, DO_LatchedBit);

                return iwError;
            }
            #endregion

            #region DI Counter Function
            /// <summary>
            /// Passes the DI channel count along with the channel; the count is assigned to
            /// iCounter_Value by the native call.
            /// </summary>
            public static Int16 Read_DI_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDI_TotalCh, Int16 iCheckSum, Int16 iTimeout, out UInt32 iCounter_Value)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Read_DI_Counter(cComport, iAddress, iSlot, iChannel, iDI_TotalCh, iCheckSum, iTimeout, out iCounter_Value);

                return iwError;
            }

            /// <summary>
            /// Clears one DI counter channel; the call takes the same channel and count arguments
            /// as the read.
            /// </summary>
            public static Int16 Clear_DI_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iDI_TotalCh, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;

                iwError = I7K87K.DCON_Clear_DI_Counter(cComport, iAddress, iSlot, iChannel, iDI_TotalCh, iCheckSum, iTimeout);

                return iwError;
            }
            #endregion

            #region Counter Function
            /// <summary>
            /// Plain counter read; no channel count is passed, only the channel.
            /// </summary>
            public static Int16 Read_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeout, out UInt32 iCounter_Value)
            {
                Int16 iwError;

                iwError = I7K87K.DCON_Read_Counter(cComport, iAddress, iSlot, iChannel, iCheckSum, iTimeout, out iCounter_Value);

                return iwError;
            }

            /// <summary>
            /// The overflow state comes back as an Int16 in iOverflow_value rather than as a
            /// Boolean.
            /// </summary>
            public static Int16 Read_Counter_Overflow(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeout, out Int16 iOverflow_value)
            {
                Int16 iwError;

                iwError = I7K87K.DCON_Read_Overflow(cComport, iAddress, iSlot, iChannel, iCheckSum, iTimeout, out iOverflow_value);

                return iwError;
            }

            /// <summary>
            /// Clears one counter channel and returns the native status code.
            /// </summary>
            public static Int16 Clear_Counter(byte cComport, Int16 iAddress, Int16 iSlot, Int16 iChannel, Int16 iCheckSum, Int16 iTimeout)
            {
                Int16 iwError;
                iwError = I7K87K.DCON_Clear_Counter(cComport, iAddress, iSlot, iChannel, iCheckSum, iTimeout);

                return iwError;
            }
            #endregion

        }
    }
}
