/*
 * module: plain stand-in for DCON I/O modules on one serial line. It creates a pseudo-terminal,
 * links it at PATH, and serves each ADDRESS (hex) given, silent for any other, as on an RS-485
 * bus. The commands and replies are those listed at the top of dcon_pc.c; with -c every command
 * and reply carries the two-digit checksum.
 *
 *   module [-c] PATH ADDRESS...
 *
 * Each address has 32 DI and DO channels, 8 AI and 8 AO channels (AI range +-10, hex full scale
 * 7FFF), 32 pulse counters with overflow flags, and low and high latches for DI and DO. Lines on
 * standard input change the inputs (AA the address, in hex):
 *   di AA HHHHHHHH     set the DI word; rising edges count into the counters and set the high
 *                      latches, falling edges set the low latches
 *   ai AA N VALUE      set AI channel N
 *   pulse AA N COUNT   add COUNT pulses to counter N
 */
#define _GNU_SOURCE
#include <fcntl.h>
#include <math.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <unistd.h>

struct module {
    unsigned int addr, di, dout, di_low, di_high, do_low, do_high, count[32];
    int overflow[32];
    float ai[8], ao[8];
};

static struct module modules[256];
static int served, checksum;
static int port;

static struct module *find(unsigned int addr)
{
    int i;
    for (i = 0; i < served; i++)
        if (modules[i].addr == addr)
            return &modules[i];
    return NULL;
}

static void edges(unsigned int old, unsigned int now, unsigned int *low, unsigned int *high)
{
    *high |= ~old & now;
    *low |= old & ~now;
}

static void add_pulses(struct module *m, unsigned int n, unsigned int pulses)
{
    unsigned int old = m->count[n];
    m->count[n] += pulses;
    if (m->count[n] < old)
        m->overflow[n] = 1;
}

/* The channel in the two hex digits at r, below max; past them in *rest. */
static int channel(const char *r, unsigned int max, const char **rest)
{
    unsigned int n;
    int used = 0;
    if (sscanf(r, "%2x%n", &n, &used) != 1 || used != 2 || n >= max)
        return -1;
    *rest = r + 2;
    return (int)n;
}

/* AI value v as a reply gives it: +dd.ddd, or in hex the 16-bit two's complement of +-10. */
static int ai_text(char *out, float v, int in_hex)
{
    if (in_hex)
        return sprintf(out, "%04X", (unsigned short)(short)lrintf(v * 32767 / 10));
    return sprintf(out, "%+07.3f", v);
}

static void set_do(struct module *m, unsigned int w)
{
    edges(m->dout, w, &m->do_low, &m->do_high);
    m->dout = w;
}

static unsigned int byte_sum(const char *s, size_t n)
{
    unsigned int sum = 0;
    while (n--)
        sum += (unsigned char)*s++;
    return sum & 0xFF;
}

/* The module's reply to command c, whose text after the address is r. */
static void answer(struct module *m, char c, const char *r, char *out)
{
    const char *rest = "";
    int n = -1, used = 0, d, i;
    unsigned int w;
    float f;

    if (c == '#' && (!*r || !strcmp(r, "H"))) {
        out += sprintf(out, ">");
        for (i = 0; i < 8; i++)
            out += ai_text(out, m->ai[i], *r);
        return;
    }
    if (c == '#' && (n = channel(r, 8, &rest)) >= 0) {
        if (!*rest || !strcmp(rest, "H")) {
            ai_text(out + sprintf(out, ">"), m->ai[n], *rest);
            return;
        }
        if ((*rest == '+' || *rest == '-') && sscanf(rest, "%f%n", &f, &used) == 1 && !rest[used]) {
            m->ao[n] = f;
            strcpy(out, ">");
            return;
        }
    }
    if (c == '@' && !*r) {
        sprintf(out, ">%08X%08X", m->dout, m->di);
        return;
    }
    if (c == '@' && strlen(r) == 8 && sscanf(r, "%8x%n", &w, &used) == 1 && used == 8) {
        set_do(m, w);
        strcpy(out, ">");
        return;
    }
    if (c == '$' && *r && (n = channel(r + 1, r[0] == '6' ? 8 : 32, &rest)) >= 0) {
        if (r[0] == '1' && (rest[0] == '0' || rest[0] == '1') && !rest[1]) {
            set_do(m, rest[0] == '1' ? m->dout | 1u << n : m->dout & ~(1u << n));
            sprintf(out, "!%02X", m->addr);
            return;
        }
        if (!*rest && strchr("3456", r[0])) {
            d = sprintf(out, "!%02X", m->addr);
            if (r[0] == '3')
                sprintf(out + d, "%08X", m->count[n]);
            else if (r[0] == '4')
                m->count[n] = 0, m->overflow[n] = 0;
            else if (r[0] == '5')
                sprintf(out + d, "%d", m->overflow[n]);
            else
                sprintf(out + d, "%+07.3f", m->ao[n]);
            return;
        }
    }
    if (c == '$' && (!strcmp(r, "L0") || !strcmp(r, "L1"))) {
        sprintf(out, "!%02X%08X%08X", m->addr, r[1] == '1' ? m->do_high : m->do_low, r[1] == '1' ? m->di_high : m->di_low);
        return;
    }
    if (c == '$' && !strcmp(r, "C")) {
        m->di_low = m->di_high = m->do_low = m->do_high = 0;
        sprintf(out, "!%02X", m->addr);
        return;
    }
    sprintf(out, "?%02X", m->addr);
}

static void command(char *line)
{
    char reply[256];
    unsigned int addr, given;
    size_t n = strlen(line);
    struct module *m;

    if (checksum) {
        if (n < 3 || sscanf(line + n - 2, "%2x", &given) != 1 || byte_sum(line, n - 2) != given)
            return;
        line[n -= 2] = 0;
    }
    if (n < 3 || !strchr("#$@", line[0]) || sscanf(line + 1, "%2x", &addr) != 1 || !(m = find(addr)))
        return;
    answer(m, line[0], line + 3, reply);
    n = strlen(reply);
    if (checksum)
        n += sprintf(reply + n, "%02X", byte_sum(reply, n));
    reply[n++] = '\r';
    if (write(port, reply, n) < 0)
        perror("module: write");
}

static void input(char *line)
{
    unsigned int addr, n, w;
    float f;
    struct module *m;
    char word[8];

    if (sscanf(line, "%7s %x", word, &addr) != 2 || !(m = find(addr)))
        fprintf(stderr, "module: no such address: %s\n", line);
    else if (!strcmp(word, "di") && sscanf(line, "%*s %*x %x", &w) == 1) {
        edges(m->di, w, &m->di_low, &m->di_high);
        for (n = 0; n < 32; n++)
            if (~m->di & w & 1u << n)
                add_pulses(m, n, 1);
        m->di = w;
    } else if (!strcmp(word, "ai") && sscanf(line, "%*s %*x %u %f", &n, &f) == 2 && n < 8)
        m->ai[n] = f;
    else if (!strcmp(word, "pulse") && sscanf(line, "%*s %*x %u %u", &n, &w) == 2 && n < 32)
        add_pulses(m, n, w);
    else
        fprintf(stderr, "module: not understood: %s\n", line);
}

/* Adds what fd has to buf, and hands each whole line (CR or LF ended) to take. */
static int feed(int fd, char *buf, size_t *len, size_t size, void (*take)(char *))
{
    char *end;
    ssize_t k = read(fd, buf + *len, size - 1 - *len);
    if (k <= 0)
        return -1;
    *len += k;
    buf[*len] = 0;
    while ((end = strpbrk(buf, "\r\n"))) {
        *end = 0;
        if (*buf)
            take(buf);
        *len -= end + 1 - buf;
        memmove(buf, end + 1, *len + 1);
    }
    if (*len == size - 1)
        *len = 0, buf[0] = 0;
    return 0;
}

int main(int argc, char **argv)
{
    char line[512], keys[512];
    size_t line_len = 0, keys_len = 0;
    struct pollfd p[2];
    struct termios t;
    int a = 1, keep;

    if (argc > 1 && !strcmp(argv[1], "-c"))
        checksum = 1, a++;
    if (argc - a < 2) {
        fprintf(stderr, "usage: module [-c] PATH ADDRESS...\n");
        return 2;
    }
    for (served = 0; a + 1 + served < argc && served < 256; served++)
        modules[served].addr = (unsigned int)strtoul(argv[a + 1 + served], NULL, 16);
    port = posix_openpt(O_RDWR | O_NOCTTY);
    if (port < 0 || grantpt(port) || unlockpt(port) || (keep = open(ptsname(port), O_RDWR | O_NOCTTY)) < 0) {
        perror("module: pseudo-terminal");
        return 1;
    }
    /* keep holds the line open between clients, raw so that no reply is echoed back */
    tcgetattr(keep, &t);
    cfmakeraw(&t);
    tcsetattr(keep, TCSANOW, &t);
    unlink(argv[a]);
    if (symlink(ptsname(port), argv[a])) {
        perror("module: link");
        return 1;
    }
    printf("%s -> %s\n", argv[a], ptsname(port));
    fflush(stdout);
    p[0].fd = 0;
    p[1].fd = port;
    p[0].events = p[1].events = POLLIN;
    for (;;) {
        if (poll(p, 2, -1) < 0)
            return 1;
        /* input first, so that a change made before a command is seen by it */
        if (p[0].revents && feed(0, keys, &keys_len, sizeof keys, input))
            p[0].fd = -1;
        if (p[1].revents & POLLIN)
            feed(port, line, &line_len, sizeof line, command);
    }
}
