/*
 * Stand-in for the instrument vendor's native remote library, which 001 and 004 load by the
 * relative path in their DllPath. It speaks the 20-byte message protocol (shared/DESIGN.md) to
 * the unit at the IP and port it is given.
 *   The old interface: OpenConnection returns a handle (NULL when it cannot connect); each other
 *   call sends one message on it and returns 0 on ACK, 1 on failure (no handle, a socket error,
 *   a NACK).
 *   PhSendMsg: one connection per call; 0 when it cannot connect, the unit's error code on NACK,
 *   1 on ACK with ReturnValue set and the reply text or bitmap copied to the caller's buffer.
 */
#include <arpa/inet.h>
#include <netinet/in.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

enum {
    MSG_SET_VALUE = 0x05,
    MSG_SET_TEXT = 0x06,
    MSG_SET_ITEM_TEXT = 0x0C,
    MSG_SET_ITEM_VALUE = 0x0D,
    MSG_GET_TEXT = 0x14,
    MSG_GET_VALUE = 0x15,
    MSG_GET_ITEM_COUNT = 0x17,
    MSG_GET_ITEM_VALUE = 0x18,
    MSG_GET_ITEM_TEXT = 0x19,
    MSG_GET_LCD = 0x38
};

typedef struct {
    int fd;
} SxUnit;

/* One reply: ACK or not, its value, and the text or bitmap that followed it (malloc'd). */
typedef struct {
    int ack;
    int value;
    unsigned char *data;
    unsigned int length;
} Reply;

static int connect_unit(const char *ip, unsigned int port)
{
    struct sockaddr_in addr;
    int fd;

    memset(&addr, 0, sizeof(addr));
    addr.sin_family = AF_INET;
    addr.sin_port = htons((unsigned short)port);
    if (!ip || inet_pton(AF_INET, ip, &addr.sin_addr) != 1)
        return -1;
    fd = socket(AF_INET, SOCK_STREAM, 0);
    if (fd < 0)
        return -1;
    if (connect(fd, (struct sockaddr *)&addr, sizeof(addr)) != 0) {
        close(fd);
        return -1;
    }
    return fd;
}

static int write_all(int fd, const unsigned char *buf, size_t count)
{
    while (count > 0) {
        ssize_t n = send(fd, buf, count, 0);
        if (n <= 0)
            return -1;
        buf += n;
        count -= n;
    }
    return 0;
}

static int read_all(int fd, unsigned char *buf, size_t count)
{
    while (count > 0) {
        ssize_t n = recv(fd, buf, count, 0);
        if (n <= 0)
            return -1;
        buf += n;
        count -= n;
    }
    return 0;
}

static void put16(unsigned char *p, unsigned int v)
{
    p[0] = v & 0xFF;
    p[1] = (v >> 8) & 0xFF;
}

static void put32(unsigned char *p, unsigned int v)
{
    put16(p, v);
    put16(p + 2, v >> 16);
}

/* Sends one message and reads its reply; -1 on a socket or protocol error. */
static int exchange(int fd, unsigned int type, unsigned int id, unsigned int index, int value,
                    const char *text, Reply *reply)
{
    static const unsigned char magic[4] = { 0x12, 0xCB, 0x5A, 0xA5 };
    unsigned char header[20];
    size_t text_length = text ? strlen(text) : 0;

    memset(reply, 0, sizeof(*reply));
    memset(header, 0, sizeof(header));
    memcpy(header, magic, 4);
    put16(header + 4, type);
    put16(header + 6, id);
    put16(header + 8, (unsigned int)text_length);
    put32(header + 12, index);
    put32(header + 16, (unsigned int)value);
    if (write_all(fd, header, 20) || write_all(fd, (const unsigned char *)text, text_length))
        return -1;
    if (read_all(fd, header, 20) || memcmp(header, magic, 4) != 0)
        return -1;
    reply->ack = header[4] == 0 && header[5] == 0;
    reply->value = (int)(header[16] | header[17] << 8 | header[18] << 16 | (unsigned int)header[19] << 24);
    /* A bitmap's byte count is the value; a text's length is in bytes 8-9. */
    if (type == MSG_GET_LCD)
        reply->length = reply->ack && reply->value > 0 ? (unsigned int)reply->value : 0;
    else
        reply->length = header[8] | header[9] << 8;
    if (reply->length > 0) {
        reply->data = malloc(reply->length);
        if (!reply->data || read_all(fd, reply->data, reply->length)) {
            free(reply->data);
            reply->data = NULL;
            return -1;
        }
    }
    return 0;
}

/* Copies a reply text into a caller's buffer of size bytes, NUL included. */
static void copy_text(char *buffer, unsigned int size, const Reply *reply)
{
    unsigned int n = reply->length < size ? reply->length : size - 1;

    if (!buffer || size == 0)
        return;
    if (n > 0)
        memcpy(buffer, reply->data, n);
    buffer[n] = '\0';
}

/* One message of the old interface: 0 on ACK, 1 on failure. */
static int old_call(SxUnit *unit, unsigned int type, short id, int index, int value, const char *text,
                    int *value_out, char *text_out, unsigned int text_size)
{
    Reply reply;
    int failed;

    if (!unit)
        return 1;
    failed = exchange(unit->fd, type, (unsigned short)id, (unsigned int)index, value, text, &reply) != 0 || !reply.ack;
    if (!failed) {
        if (value_out)
            *value_out = reply.value;
        copy_text(text_out, text_size, &reply);
    }
    free(reply.data);
    return failed;
}

SxUnit *OpenConnection(const char *ip, unsigned int port)
{
    SxUnit *unit;
    int fd = connect_unit(ip, port);

    if (fd < 0)
        return NULL;
    unit = malloc(sizeof(*unit));
    if (!unit) {
        close(fd);
        return NULL;
    }
    unit->fd = fd;
    return unit;
}

void CloseConnection(SxUnit *unit)
{
    if (!unit)
        return;
    close(unit->fd);
    free(unit);
}

int SetValue(SxUnit *unit, short id, int *value)
{
    return old_call(unit, MSG_SET_VALUE, id, 0, value ? *value : 0, NULL, NULL, NULL, 0);
}

int GetValue(SxUnit *unit, short id, int *value)
{
    return old_call(unit, MSG_GET_VALUE, id, 0, 0, NULL, value, NULL, 0);
}

int GetText(SxUnit *unit, short id, char *text, unsigned int size)
{
    return old_call(unit, MSG_GET_TEXT, id, 0, 0, NULL, NULL, text, size);
}

int SetText(SxUnit *unit, short id, const char *text)
{
    return old_call(unit, MSG_SET_TEXT, id, 0, 0, text, NULL, NULL, 0);
}

int GetItemText(SxUnit *unit, short id, char *text, unsigned int size, int index)
{
    return old_call(unit, MSG_GET_ITEM_TEXT, id, index, 0, NULL, NULL, text, size);
}

int GetItemCount(SxUnit *unit, short id, int *value)
{
    return old_call(unit, MSG_GET_ITEM_COUNT, id, 0, 0, NULL, value, NULL, 0);
}

int GetItemValue(SxUnit *unit, short id, int *value, int index)
{
    return old_call(unit, MSG_GET_ITEM_VALUE, id, index, 0, NULL, value, NULL, 0);
}

int SetItemValue(SxUnit *unit, short id, int *value, int index)
{
    return old_call(unit, MSG_SET_ITEM_VALUE, id, index, value ? *value : 0, NULL, NULL, NULL, 0);
}

int SetItemText(SxUnit *unit, short id, const char *text, int index)
{
    return old_call(unit, MSG_SET_ITEM_TEXT, id, index, 0, text, NULL, NULL, 0);
}

/* Writes the LCD's bitmap to path, backslashes read as '/'. */
int GetLCD(SxUnit *unit, int which, const char *path)
{
    Reply reply;
    char *file;
    char *p;
    FILE *out;
    int failed;

    if (!unit || !path)
        return 1;
    if (exchange(unit->fd, MSG_GET_LCD, 0, 0, which, NULL, &reply) != 0 || !reply.ack) {
        free(reply.data);
        return 1;
    }
    file = strdup(path);
    for (p = file; p && *p; p++)
        if (*p == '\\')
            *p = '/';
    out = file ? fopen(file, "wb") : NULL;
    failed = !out || fwrite(reply.data, 1, reply.length, out) != reply.length;
    if (out)
        failed |= fclose(out) != 0;
    free(file);
    free(reply.data);
    return failed;
}

int PhSendMsg(const char *ip, unsigned int port, unsigned int type, unsigned int id, unsigned int index,
              int value, const char *send_text, void *return_buffer, int *return_value,
              unsigned int supplied_length)
{
    Reply reply;
    int status;
    int fd = connect_unit(ip, port);

    if (fd < 0)
        return 0;
    if (exchange(fd, type, id, index, value, send_text && *send_text ? send_text : NULL, &reply) != 0)
        status = 0;
    else if (!reply.ack)
        status = reply.value;
    else {
        status = 1;
        if (return_value)
            *return_value = reply.value;
        if (type == MSG_GET_LCD) {
            if (return_buffer)
                memcpy(return_buffer, reply.data,
                       reply.length < supplied_length ? reply.length : supplied_length);
        } else {
            copy_text(return_buffer, supplied_length, &reply);
        }
    }
    free(reply.data);
    close(fd);
    return status;
}
