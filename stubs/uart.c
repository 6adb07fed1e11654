/*
 * libUART.so: stand-in for UART.dll, with the calls that DCON.cs imports, on Linux termios.
 *
 * COM n opens the device that the environment setting DCON_COMn names, else /dev/ttyS(n-1).
 * Parity: 0 none, 1 odd, 2 even. Stop bits: 2 gives two, any other one.
 * A command is sent as its ASCII text (up to NUL or CR), then, with wChksum set, two hex digits
 * of its byte sum, then CR; a reply is read up to CR, and its checksum checked and stripped.
 *
 * Error codes:
 *   0  no error
 *   1  the port is not open
 *   2  the port can't be opened or set up
 *   3  timeout: no whole reply within wTimeOut ms
 *   4  the reply's checksum is wrong
 */
#include <errno.h>
#include <fcntl.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

#define UART_NOT_OPEN 1
#define UART_OPEN_FAILED 2
#define UART_TIMEOUT 3
#define UART_CHECKSUM 4

static int fds[256]; /* fd + 1 of each open port, 0 when closed */

static long now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000L + ts.tv_nsec / 1000000;
}

static speed_t speed(unsigned int baud)
{
    static const unsigned int rates[] = {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200};
    static const speed_t codes[] = {B1200, B2400, B4800, B9600, B19200, B38400, B57600, B115200};
    int i;
    for (i = 0; i < 8; i++)
        if (rates[i] == baud)
            return codes[i];
    return B0;
}

short Open_Com(unsigned char cPort, unsigned int dwBaudrate, unsigned char cData, unsigned char cParity, unsigned char cStop)
{
    static const tcflag_t sizes[] = {CS5, CS6, CS7, CS8};
    char name[32], setting[16];
    const char *path;
    struct termios t;
    int fd;

    snprintf(setting, sizeof setting, "DCON_COM%u", cPort);
    path = getenv(setting);
    if (!path) {
        snprintf(name, sizeof name, "/dev/ttyS%d", cPort - 1);
        path = name;
    }
    fd = open(path, O_RDWR | O_NOCTTY);
    if (fd < 0)
        return UART_OPEN_FAILED;
    if (tcgetattr(fd, &t) || speed(dwBaudrate) == B0 || cData < 5 || cData > 8) {
        close(fd);
        return UART_OPEN_FAILED;
    }
    cfmakeraw(&t);
    t.c_cflag &= ~(CSIZE | PARENB | PARODD | CSTOPB);
    t.c_cflag |= CLOCAL | CREAD | sizes[cData - 5];
    if (cParity == 1)
        t.c_cflag |= PARENB | PARODD;
    else if (cParity == 2)
        t.c_cflag |= PARENB;
    if (cStop == 2)
        t.c_cflag |= CSTOPB;
    cfsetispeed(&t, speed(dwBaudrate));
    cfsetospeed(&t, speed(dwBaudrate));
    if (tcsetattr(fd, TCSANOW, &t)) {
        close(fd);
        return UART_OPEN_FAILED;
    }
    tcflush(fd, TCIOFLUSH);
    if (fds[cPort])
        close(fds[cPort] - 1);
    fds[cPort] = fd + 1;
    return 0;
}

short Close_Com(unsigned char cPort)
{
    if (!fds[cPort])
        return UART_NOT_OPEN;
    close(fds[cPort] - 1);
    fds[cPort] = 0;
    return 0;
}

static int write_all(int fd, const unsigned char *p, int n)
{
    while (n > 0) {
        ssize_t k = write(fd, p, n);
        if (k < 0 && errno == EINTR)
            continue;
        if (k < 0)
            return -1;
        p += k;
        n -= k;
    }
    return 0;
}

/* Reads one byte within the time left until deadline; 0 on success. A signal (the runtime's
 * garbage collector sends some) does not end the wait. */
static int read_byte(int fd, unsigned char *c, long deadline)
{
    struct pollfd p = {fd, POLLIN, 0};
    long left;
    int n;

    do {
        left = deadline - now_ms();
        n = left < 0 ? 0 : poll(&p, 1, (int)left);
    } while (n < 0 && errno == EINTR);
    return n > 0 && read(fd, c, 1) == 1 ? 0 : -1;
}

short Send_Cmd(unsigned char cPort, unsigned char *Outbuf, unsigned int wChksum)
{
    unsigned char line[1024];
    unsigned int n = 0, sum = 0;

    if (!fds[cPort])
        return UART_NOT_OPEN;
    while (Outbuf[n] && Outbuf[n] != '\r' && n < sizeof line - 3)
        sum += line[n] = Outbuf[n], n++;
    if (wChksum)
        n += sprintf((char *)line + n, "%02X", sum & 0xFF);
    line[n++] = '\r';
    return write_all(fds[cPort] - 1, line, n) ? UART_NOT_OPEN : 0;
}

short Receive_Cmd(unsigned char cPort, unsigned char *Inbuf, unsigned int wTimeOut, unsigned int wChksum, unsigned int *wT)
{
    long start = now_ms();
    unsigned int n = 0, sum = 0, given, i;
    unsigned char c;

    *wT = 0;
    Inbuf[0] = 0;
    if (!fds[cPort])
        return UART_NOT_OPEN;
    while (read_byte(fds[cPort] - 1, &c, start + wTimeOut) == 0) {
        if (c != '\r') {
            Inbuf[n++] = c;
            continue;
        }
        Inbuf[n] = 0;
        *wT = (unsigned int)(now_ms() - start);
        if (!wChksum)
            return 0;
        if (n < 2 || sscanf((char *)Inbuf + n - 2, "%2x", &given) != 1)
            return UART_CHECKSUM;
        for (i = 0; i < n - 2; i++)
            sum += Inbuf[i];
        Inbuf[n - 2] = 0;
        return (sum & 0xFF) == given ? 0 : UART_CHECKSUM;
    }
    Inbuf[n] = 0;
    *wT = (unsigned int)(now_ms() - start);
    return UART_TIMEOUT;
}

short Send_Receive_Cmd(unsigned char cPort, unsigned char *Outbuf, unsigned char *Inbuf, unsigned int wTimeOut, unsigned int wChksum, unsigned int *wT)
{
    long start = now_ms();
    short err;

    *wT = 0;
    if (!fds[cPort])
        return UART_NOT_OPEN;
    tcflush(fds[cPort] - 1, TCIFLUSH); /* a late reply to an earlier command is not this one's */
    err = Send_Cmd(cPort, Outbuf, wChksum);
    if (!err)
        err = Receive_Cmd(cPort, Inbuf, wTimeOut, wChksum, wT);
    *wT = (unsigned int)(now_ms() - start);
    return err;
}

short Send_Binary(unsigned char cPort, unsigned char *Outbuf, int iLen)
{
    if (!fds[cPort])
        return UART_NOT_OPEN;
    return write_all(fds[cPort] - 1, Outbuf, iLen) ? UART_NOT_OPEN : 0;
}

short Receive_Binary(unsigned char cPort, unsigned char *Inbuf, unsigned int wTimeOut, unsigned int wLen, unsigned int *wT)
{
    long start = now_ms();
    unsigned int n = 0;

    *wT = 0;
    if (!fds[cPort])
        return UART_NOT_OPEN;
    while (n < wLen && read_byte(fds[cPort] - 1, Inbuf + n, start + wTimeOut) == 0)
        n++;
    *wT = (unsigned int)(now_ms() - start);
    return n == wLen ? 0 : UART_TIMEOUT;
}
