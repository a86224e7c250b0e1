/*
 * Stand-in for the native half of the NETPortComm port library (CPortComm.dll): the CPortComm
 * object that NETPortClass creates and drives. LAN ports (TCP, or UDP) are opened, written, read
 * and closed for real with sockets. There are no USB, serial or parallel printers on this
 * machine: a USB open answers "device off / not connected" (so the caller tries its next PID),
 * serial and parallel opens answer the open error.
 *
 * Native result codes, as NETPortClass.ParseError reads them: 0 success, 1/7 device off,
 * 2/3 open error, 4 no memory, 5 read error, 6 read timeout, 8 write error, 9 already open,
 * 10 parameter error.
 */
#include <arpa/inet.h>
#include <errno.h>
#include <netinet/in.h>
#include <poll.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

/* Within the 32 bytes that CPortComm in the managed half declares. */
typedef struct CPortComm {
    int fd;          /* open socket, -1 when closed */
    int kind;        /* socket type of the open port */
    int reserved;
} CPortComm;

/* Bytes that follow within this many milliseconds belong to the same reply. */
#define REPLY_GAP_MS 150

/* The library's status callback, handed over once; it hears 1 when the device is found off. */
static void (*status_callback)(int);

void CPortComm_SetStatusCallback(void (*callback)(int)) { status_callback = callback; }

static uint32_t device_off(uint32_t rc)
{
    if (status_callback)
        status_callback(1);
    return rc;
}

void *CPortComm_new(uint32_t size) { return calloc(1, size); }

void CPortComm_delete(void *p) { free(p); }

CPortComm *CPortComm_Constructor(CPortComm *p)
{
    memset(p, 0, sizeof *p);
    p->fd = -1;
    return p;
}

unsigned char CPortComm_ClosePort(CPortComm *p)
{
    if (p->fd < 0)
        return 0;
    close(p->fd);
    p->fd = -1;
    return 1;
}

void CPortComm_Destructor(CPortComm *p) { CPortComm_ClosePort(p); }

/* USB port with product id: no USB printer is attached. */
uint32_t CPortComm_OpenPortPid(CPortComm *p, const char *port, const char *pid)
{
    return p->fd >= 0 ? 9 : device_off(1);
}

/* Parallel port by name. */
uint32_t CPortComm_OpenPortName(CPortComm *p, const char *port)
{
    return p->fd >= 0 ? 9 : 2;
}

/* Serial port with its settings. */
uint32_t CPortComm_OpenPortSerial(CPortComm *p, const char *port, uint32_t baud, uint32_t bits,
                                  uint32_t parity, uint32_t stop, uint32_t flow, unsigned char option)
{
    return p->fd >= 0 ? 9 : 2;
}

/* LAN port: addrFamily carries the socket type (1 stream, 2 datagram), socketType the protocol. */
uint32_t CPortComm_OpenPortNet(CPortComm *p, const char *address, uint32_t tcpPort,
                               uint32_t addrFamily, uint32_t socketType)
{
    struct sockaddr_in sa;
    int type = addrFamily == 2 ? SOCK_DGRAM : SOCK_STREAM;

    if (p->fd >= 0)
        return 9;
    memset(&sa, 0, sizeof sa);
    sa.sin_family = AF_INET;
    sa.sin_port = htons((uint16_t)tcpPort);
    if (address == NULL || tcpPort > 65535 || inet_pton(AF_INET, address, &sa.sin_addr) != 1)
        return 10;
    p->fd = socket(AF_INET, type, socketType);
    if (p->fd < 0)
        return 2;
    if (connect(p->fd, (struct sockaddr *)&sa, sizeof sa) != 0) {
        close(p->fd);
        p->fd = -1;
        return 2;
    }
    p->kind = type;
    return 0;
}

uint32_t CPortComm_Write(CPortComm *p, uint32_t length, uint32_t *transferred, const uint8_t *buffer,
                         uint32_t timeout)
{
    uint32_t done = 0;

    *transferred = 0;
    if (p->fd < 0)
        return 8;
    while (done < length) {
        struct pollfd pf = { p->fd, POLLOUT, 0 };
        ssize_t n;
        if (poll(&pf, 1, (int)timeout) <= 0)
            break;
        n = send(p->fd, buffer + done, length - done, MSG_NOSIGNAL);
        if (n < 0) {
            if (errno == EINTR)
                continue;
            break;
        }
        done += (uint32_t)n;
    }
    *transferred = done;
    return done == length ? 0 : 8;
}

/* Waits up to timeout ms for the reply, then takes what follows it without a pause, up to length. */
uint32_t CPortComm_Read(CPortComm *p, uint32_t length, uint32_t *transferred, uint8_t *buffer,
                        uint32_t timeout)
{
    uint32_t done = 0;

    *transferred = 0;
    if (p->fd < 0)
        return 5;
    while (done < length) {
        struct pollfd pf = { p->fd, POLLIN, 0 };
        int r = poll(&pf, 1, done == 0 ? (int)timeout : REPLY_GAP_MS);
        ssize_t n;
        if (r < 0 && errno == EINTR)
            continue;
        if (r < 0)
            return 5;
        if (r == 0)
            break;
        n = recv(p->fd, buffer + done, length - done, 0);
        if (n < 0) {
            if (errno == EINTR)
                continue;
            *transferred = done;
            return 5;
        }
        if (n == 0) {
            *transferred = done;
            return done ? 0 : device_off(7);
        }
        done += (uint32_t)n;
    }
    *transferred = done;
    return done ? 0 : 6;
}

/* No serial port opens here, so the port is never an open serial port: the call fails. */
unsigned char CPortComm_SetSerialTimeouts(CPortComm *p, uint32_t interval, uint32_t readMult,
                                          uint32_t readConst, uint32_t writeMult, uint32_t writeConst)
{
    return 0;
}

/* Connected while the port is open and its peer has neither closed nor failed it; no USB, serial
 * or parallel printer is attached here. */
unsigned char CPortComm_CheckDeviceConnection(CPortComm *p, const char *port)
{
    struct pollfd pf = { p->fd, POLLIN, 0 };
    char c;

    if (p->fd < 0)
        return 0;
    if (poll(&pf, 1, 0) <= 0)
        return 1;
    return !(pf.revents & (POLLERR | POLLHUP)) && recv(p->fd, &c, 1, MSG_PEEK | MSG_DONTWAIT) > 0;
}

/* Watches the serial port's signal lines: no port that opens here has any (LAN sockets only), so
 * there is nothing to watch. */
void CPortComm_CheckSignals(CPortComm *p, unsigned char action) {}
