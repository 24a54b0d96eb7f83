/* Stand-in for the TEMPerHUM device, loaded with LD_PRELOAD: a CH341 USB-serial port whose
   control lines bit-bang a temperature/humidity sensor of the SHT1x kind and an I2C EEPROM of
   the 24C02 kind on one two-wire bus.

   Opening the port named by TEMPERHUM_PORT (for example COM5, as Mono's SerialPort opens its
   PortName) gives a pseudo-terminal of this stand-in's own, and TIOCMGET/TIOCMSET/TIOCMBIS/
   TIOCMBIC on that descriptor drive the bus: DTR = SCK, RTS = the program's drive of DATA
   (high = released), CTS = the DATA line, low when any side pulls it low.

   The file named by TEMPERHUM_DATA holds the raw values as "name value" lines: SOT (temperature
   count, 14 bit), SORH (humidity count, 12 bit) and EEn for EEPROM byte n (EE88 88 and EE89 89
   when absent; other bytes read 255). It is read again at each measurement and each EEPROM
   transfer. The device turns nothing into readings: the program does that. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <pthread.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>
#include "port.h"

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int port_fd = -1, master_fd = -1;
static int modem;                 /* TIOCM_DTR and TIOCM_RTS as the program set them */
static int sck, sda = 1;          /* SCK, and the program's drive of DATA (1 = released) */

static unsigned sot, sorh;        /* raw sensor counts */
static unsigned char eeprom[256];

enum { IDLE, RECEIVE, ACK, SEND, MASTER_ACK };

/* The sensor: transmission start, a command byte, ack, then two bytes MSB first. */
static int sht_start;             /* progress through the transmission start, 0..2 */
static int sht_state, sht_bits, sht_byte, sht_out = 1, sht_acked;
static unsigned sht_command, sht_value;

/* The EEPROM: control byte, word address, data bytes, each followed by an ack. */
static int ee_state, ee_bits, ee_word, ee_read, ee_out = 1, ee_acked;
static unsigned ee_shift;
static unsigned char ee_address;

static int data_line(void)
{
    return sda && sht_out && ee_out;
}

static void load_data(void)
{
    const char *path = getenv("TEMPERHUM_DATA");
    FILE *f = path ? fopen(path, "r") : NULL;
    char name[16];
    unsigned value, address;

    memset(eeprom, 255, sizeof eeprom);
    eeprom[88] = 88;
    eeprom[89] = 89;
    while (f && fscanf(f, "%15s %u", name, &value) == 2) {
        if (strcmp(name, "SOT") == 0)
            sot = value;
        else if (strcmp(name, "SORH") == 0)
            sorh = value;
        else if (sscanf(name, "EE%u", &address) == 1 && address < sizeof eeprom)
            eeprom[address] = value;
    }
    if (f)
        fclose(f);
}

static void sht_put_bit(void)
{
    sht_out = sht_value >> (15 - (sht_byte * 8 + sht_bits)) & 1;
}

static void ee_put_bit(void)
{
    ee_out = eeprom[ee_address] >> (7 - ee_bits) & 1;
}

/* DATA changed while SCK is high: an I2C start or stop, or a step of the transmission start. */
static void data_edge_while_clock_high(int rising)
{
    if (!rising) {
        sht_start = 1;
        ee_state = RECEIVE, ee_bits = 0, ee_shift = 0, ee_word = 0, ee_out = 1;
        load_data();
        return;
    }
    if (sht_start == 2 && sht_state == IDLE)
        sht_state = RECEIVE, sht_bits = 0, sht_command = 0;
    sht_start = 0;
    ee_state = IDLE, ee_out = 1;
}

static void clock_rising(void)
{
    int line = data_line();

    sht_start = sht_start == 1 && !line ? 2 : 0;
    if (sht_state == RECEIVE)
        sht_command = sht_command << 1 | line, sht_bits++;
    else if (sht_state == MASTER_ACK)
        sht_acked = !line;

    if (ee_state == RECEIVE)
        ee_shift = ee_shift << 1 | line, ee_bits++;
    else if (ee_state == MASTER_ACK)
        ee_acked = !line;
}

static void clock_falling(void)
{
    switch (sht_state) {
    case RECEIVE:
        if (sht_bits < 8)
            break;
        if (sht_command == 3 || sht_command == 5)
            sht_state = ACK, sht_out = 0;
        else
            sht_state = IDLE;
        break;
    case ACK:
        /* The measurement is ready at once: DATA low, which is also the first byte's top bit. */
        load_data();
        sht_value = sht_command == 3 ? sot & 0x3fff : sorh & 0xfff;
        sht_state = SEND, sht_byte = 0, sht_bits = 0;
        sht_put_bit();
        break;
    case SEND:
        if (++sht_bits < 8)
            sht_put_bit();
        else
            sht_state = MASTER_ACK, sht_out = 1;
        break;
    case MASTER_ACK:
        if (sht_acked && sht_byte == 0) {
            sht_state = SEND, sht_byte = 1, sht_bits = 0;
            sht_put_bit();
        } else {
            sht_state = IDLE;
        }
        break;
    }

    switch (ee_state) {
    case RECEIVE:
        if (ee_bits < 8)
            break;
        if (ee_word)
            ee_address = ee_shift, ee_state = ACK, ee_out = 0;
        else if ((ee_shift & 0xfe) == 0xa0)
            ee_read = ee_shift & 1, ee_state = ACK, ee_out = 0;
        else
            ee_state = IDLE;
        break;
    case ACK:
        ee_out = 1;
        if (ee_word) {
            ee_state = IDLE;              /* byte writes are not needed by the program */
        } else if (ee_read) {
            ee_state = SEND, ee_bits = 0;
            ee_put_bit();
        } else {
            ee_state = RECEIVE, ee_word = 1, ee_bits = 0, ee_shift = 0;
        }
        break;
    case SEND:
        if (++ee_bits < 8) {
            ee_put_bit();
        } else {
            ee_state = MASTER_ACK, ee_out = 1;
            ee_address++;                 /* the address counter moves on by one per byte read */
        }
        break;
    case MASTER_ACK:
        if (ee_acked) {
            ee_state = SEND, ee_bits = 0;
            ee_put_bit();
        } else {
            ee_state = IDLE;
        }
        break;
    }
}

static void set_modem(int bits)
{
    int new_sck = !!(bits & TIOCM_DTR), new_sda = !!(bits & TIOCM_RTS);
    int before = data_line();

    modem = bits & (TIOCM_DTR | TIOCM_RTS);
    if (new_sda != sda) {
        sda = new_sda;
        if (data_line() != before) {
            if (sck)
                data_edge_while_clock_high(data_line());
            else
                sht_start = 0;
        }
    }
    if (new_sck != sck) {
        sck = new_sck;
        if (sck)
            clock_rising();
        else
            clock_falling();
    }
}

static int (*real_close)(int);

static int open_port(void)
{
    int (*real_open)(const char *, int, ...) = dlsym(RTLD_NEXT, "open");
    int m = posix_openpt(O_RDWR | O_NOCTTY), s;

    if (m < 0 || grantpt(m) || unlockpt(m) || (s = real_open(ptsname(m), O_RDWR | O_NOCTTY)) < 0)
        return -1;
    pthread_mutex_lock(&lock);
    master_fd = m, port_fd = s;
    modem = 0, sck = 0, sda = 0;
    sht_state = IDLE, sht_start = 0, sht_out = 1;
    ee_state = IDLE, ee_out = 1;
    pthread_mutex_unlock(&lock);
    return s;
}

static int is_port(const char *path)
{
    const char *port = emulated_port();
    return port && path && strcmp(path, port) == 0;
}

#define OPEN_WRAPPER(name)                                                  \
    int name(const char *path, int flags, ...)                              \
    {                                                                       \
        static int (*real)(const char *, int, ...);                         \
        va_list ap;                                                         \
        int mode;                                                           \
        if (is_port(path))                                                  \
            return open_port();                                             \
        va_start(ap, flags);                                                \
        mode = va_arg(ap, int);                                             \
        va_end(ap);                                                         \
        if (!real)                                                          \
            real = dlsym(RTLD_NEXT, #name);                                 \
        return real(path, flags, mode);                                     \
    }

OPEN_WRAPPER(open)
OPEN_WRAPPER(open64)

int __open_2(const char *path, int flags)
{
    return open(path, flags);
}

int close(int fd)
{
    if (!real_close)
        real_close = dlsym(RTLD_NEXT, "close");
    pthread_mutex_lock(&lock);
    if (fd >= 0 && fd == port_fd) {
        port_fd = -1;
        real_close(master_fd);
        master_fd = -1;
    }
    pthread_mutex_unlock(&lock);
    return real_close(fd);
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int *bits, done = 1;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    bits = arg;
    pthread_mutex_lock(&lock);
    if (fd < 0 || fd != port_fd)
        done = 0;
    else if (request == TIOCMGET)
        *bits = modem | (data_line() ? TIOCM_CTS : 0);
    else if (request == TIOCMSET)
        set_modem(*bits);
    else if (request == TIOCMBIS)
        set_modem(modem | *bits);
    else if (request == TIOCMBIC)
        set_modem(modem & ~*bits);
    else
        done = 0;
    pthread_mutex_unlock(&lock);
    if (done)
        return 0;
    if (!real)
        real = dlsym(RTLD_NEXT, "ioctl");
    return real(fd, request, arg);
}
