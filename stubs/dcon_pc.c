/*
 * libDCON_PC.so: stand-in for DCON_PC.dll, with the calls that DCON.cs imports. Each call sends
 * one DCON ASCII command to the module at iAddress through libUART's Send_Receive_Cmd, with the
 * caller's checksum flag and timeout, and parses the reply. The slot is not used (callers pass -1).
 *
 * Commands, as the stand-in module (module.c) serves them; AA is the address and NN the channel,
 * two hex digits each:
 *   #AA            AI, all channels         >+dd.ddd+dd.ddd...  (engineering units)
 *   #AAH           AI, all channels, hex    >HHHHHHHH...        (16-bit two's complement)
 *   #AANN / #AANNH AI channel NN            >+dd.ddd / >HHHH
 *   #AANN+dd.ddd   AO channel NN written    >
 *   $AA6NN         AO channel NN read back  !AA+dd.ddd
 *   @AA            DO and DI words          >OOOOOOOODDDDDDDD   (DO word, then DI word)
 *   @AAOOOOOOOO    DO word written          >
 *   $AA1NND        DO bit NN set to D       !AA
 *   $AA3NN         counter NN               !AAHHHHHHHH
 *   $AA4NN         counter NN cleared       !AA
 *   $AA5NN         overflow of counter NN   !AAD
 *   $AAL0 / $AAL1  low / high latches       !AAOOOOOOOODDDDDDDD (DO latch, then DI latch)
 *   $AAC           latches cleared          !AA
 * A module that refuses a command answers ?AA.
 *
 * Error codes: those of libUART (uart.c), and
 *   10  the module answered '?'
 *   11  the reply is not of the form the command expects
 */
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define DCON_REFUSED 10
#define DCON_BAD_REPLY 11

short Send_Receive_Cmd(unsigned char cPort, unsigned char *Outbuf, unsigned char *Inbuf, unsigned int wTimeOut, unsigned int wChksum, unsigned int *wT);

/* Sends the command that fmt makes; the reply's data, past '>' or past "!AA", is left in in. */
static short exchange(unsigned char port, short addr, short cs, short timeout, char lead, char *in, const char *fmt, ...)
{
    char out[64], aa[3];
    unsigned int t;
    va_list ap;
    short err;
    int skip;

    va_start(ap, fmt);
    vsnprintf(out, sizeof out, fmt, ap);
    va_end(ap);
    err = Send_Receive_Cmd(port, (unsigned char *)out, (unsigned char *)in, timeout, cs, &t);
    if (err)
        return err;
    if (in[0] == '?')
        return DCON_REFUSED;
    snprintf(aa, sizeof aa, "%02X", addr);
    if (in[0] != lead || (lead == '!' && strncmp(in + 1, aa, 2)))
        return DCON_BAD_REPLY;
    skip = lead == '!' ? 3 : 1;
    memmove(in, in + skip, strlen(in + skip) + 1);
    return 0;
}

/* The word's bits below count, and byte i of bits set to bit i. */
static unsigned int split(unsigned int word, short count, unsigned char *bits)
{
    int i;
    if (count < 32)
        word &= (1u << count) - 1;
    for (i = 0; i < count; i++)
        bits[i] = word >> i & 1;
    return word;
}

/* Reads a DO word, then a DI word, into the out values (none after an error). */
static short words(short err, const char *in, short di_ch, short do_ch, unsigned int *di, unsigned int *dout, unsigned char *di_bits, unsigned char *do_bits)
{
    unsigned int d, o;

    *di = *dout = 0;
    if (err)
        return err;
    if (sscanf(in, "%8x%8x", &o, &d) != 2)
        return DCON_BAD_REPLY;
    *di = split(d, di_ch, di_bits);
    *dout = split(o, do_ch, do_bits);
    return 0;
}

/* Reads the AI reply's values in data format fmt (2: hex, else engineering units). */
static int ai_values(const char *p, short fmt, float *f, short *h)
{
    int n = 0, used;
    unsigned int v;
    char *end;

    while (*p) {
        if (fmt == 2) {
            if (sscanf(p, "%4x%n", &v, &used) != 1 || used != 4)
                break;
            h[n++] = (short)v;
            p += 4;
        } else {
            f[n++] = strtof(p, &end);
            if (end == p)
                break;
            p = end;
        }
    }
    return n;
}

short DCON_Read_AI_ALL(unsigned char cComport, short iAddress, short iSlot, short iCheckSum, short iTimeOut, short iDataformat, float *fValue, short *iValue)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '>', in, iDataformat == 2 ? "#%02XH" : "#%02X", iAddress);
    if (!err && ai_values(in, iDataformat, fValue, iValue) == 0)
        err = DCON_BAD_REPLY;
    return err;
}

short DCON_Read_AI(unsigned char cComport, short iAddress, short iSlot, short iChannel, short iAI_TotalCh, short iCheckSum, short iTimeOut, short iDataformat, float *fSingle_Value, short *iSingle_Value)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '>', in, iDataformat == 2 ? "#%02X%02XH" : "#%02X%02X", iAddress, iChannel);
    *fSingle_Value = 0;
    *iSingle_Value = 0;
    if (!err && ai_values(in, iDataformat, fSingle_Value, iSingle_Value) != 1)
        err = DCON_BAD_REPLY;
    return err;
}

short DCON_Read_DIO(unsigned char cComport, short iAddress, short iSlot, short iDI_TotalCh, short iDO_TotalCh, short iCheckSum, short iTimeOut, unsigned int *lDI_Value, unsigned int *lDO_Value, unsigned char *cDI_BitValue, unsigned char *cDO_BitValue)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '>', in, "@%02X", iAddress);
    return words(err, in, iDI_TotalCh, iDO_TotalCh, lDI_Value, lDO_Value, cDI_BitValue, cDO_BitValue);
}

short DCON_Write_AO_DOTNET(unsigned char cComport, short iAddress, short iSlot, short iChannel, short iAO_TotalCh, float *WrfValue, short iCheckSum, short iTimeOut)
{
    char in[512];
    return exchange(cComport, iAddress, iCheckSum, iTimeOut, '>', in, "#%02X%02X%+07.3f", iAddress, iChannel, *WrfValue);
}

short DCON_Read_AO(unsigned char cComport, short iAddress, short iSlot, short iChannel, short AO_TotalCh, short iCheckSum, short iTimeOut, float *RdfValue)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02X6%02X", iAddress, iChannel);
    *RdfValue = 0;
    if (!err && sscanf(in, "%f", RdfValue) != 1)
        err = DCON_BAD_REPLY;
    return err;
}

short DCON_Write_DO(unsigned char cComport, short iAddress, short iSlot, short DO_TotalCh, unsigned int lDO_Value, short iCheckSum, short iTimeOut)
{
    char in[512];
    return exchange(cComport, iAddress, iCheckSum, iTimeOut, '>', in, "@%02X%08X", iAddress, lDO_Value);
}

short DCON_Write_DO_Bit(unsigned char cComport, short iAddress, short iSlot, short iChannel, short DO_TotalCh, short iBitValue, short iCheckSum, short iTimeOut)
{
    char in[512];
    return exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02X1%02X%d", iAddress, iChannel, iBitValue);
}

short DCON_Read_Counter(unsigned char cComport, short iAddress, short iSlot, short iChannel, short iCheckSum, short iTimeOut, unsigned int *iCounter_Value)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02X3%02X", iAddress, iChannel);
    *iCounter_Value = 0;
    if (!err && sscanf(in, "%8x", iCounter_Value) != 1)
        err = DCON_BAD_REPLY;
    return err;
}

short DCON_Read_DI_Counter(unsigned char cComport, short iAddress, short iSlot, short iChannel, short DI_TotalCh, short iCheckSum, short iTimeOut, unsigned int *iCounter_Value)
{
    return DCON_Read_Counter(cComport, iAddress, iSlot, iChannel, iCheckSum, iTimeOut, iCounter_Value);
}

short DCON_Clear_Counter(unsigned char cComport, short iAddress, short iSlot, short iChannel, short iCheckSum, short iTimeOut)
{
    char in[512];
    return exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02X4%02X", iAddress, iChannel);
}

short DCON_Clear_DI_Counter(unsigned char cComport, short iAddress, short iSlot, short iChannel, short DI_TotalCh, short iCheckSum, short iTimeOut)
{
    return DCON_Clear_Counter(cComport, iAddress, iSlot, iChannel, iCheckSum, iTimeOut);
}

short DCON_Read_Overflow(unsigned char cComport, short iAddress, short iSlot, short iChannel, short iCheckSum, short iTimeOut, short *iOverflow)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02X5%02X", iAddress, iChannel);
    *iOverflow = 0;
    if (!err && sscanf(in, "%1hd", iOverflow) != 1)
        err = DCON_BAD_REPLY;
    return err;
}

short DCON_Read_DIO_Latch(unsigned char cComport, short iAddress, short iSlot, short iDI_TotalCh, short iDO_TotalCh, short iLatchType, short iCheckSum, short iTimeOut, unsigned int *lDI_Latch_Value, unsigned int *lDO_Latch_Value, unsigned char *cDI_Latch_BitValue, unsigned char *cDO_Latch_BitValue)
{
    char in[512];
    short err = exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02XL%d", iAddress, iLatchType ? 1 : 0);
    return words(err, in, iDI_TotalCh, iDO_TotalCh, lDI_Latch_Value, lDO_Latch_Value, cDI_Latch_BitValue, cDO_Latch_BitValue);
}

short DCON_Clear_DIO_Latch(unsigned char cComport, short iAddress, short iSlot, short iCheckSum, short iTimeOut)
{
    char in[512];
    return exchange(cComport, iAddress, iCheckSum, iTimeOut, '!', in, "$%02XC", iAddress);
}
