/* Stand-in for vzdapi.dll, the VZones chat client's DAPI library, which can't be had here.
 * It plays the chat room as one text file: $VZCHAT, else vzchat.txt in the working folder.
 * The client is "running" while that file exists. The host's lines and whispers are appended
 * to it, and the players' whispers are lines "ESP from <Name>: <text>" that a person or a
 * test appends. Mono loads it as libvzdapi.so for the Declare lines in src/Form1.vb. */
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *room(void)
{
    const char *path = getenv("VZCHAT");
    return path && *path ? path : "vzchat.txt";
}

/* Appends one line; no file means no client, so nothing is written. */
static int append(const char *head, const char *sep, const char *txt)
{
    int fd = open(room(), O_WRONLY | O_APPEND);
    if (fd < 0)
        return 0;
    size_t size = strlen(head) + strlen(sep) + strlen(txt) + 2;
    char *line = malloc(size);
    int len = snprintf(line, size, "%s%s%s\n", head, sep, txt);
    int ok = write(fd, line, len) == len;
    free(line);
    close(fd);
    return ok;
}

int DapiStart(const char *app_name)
{
    (void)app_name;
    return 1;
}

int DapiStop(void)
{
    return 1;
}

int DapiIsVZThere(void)
{
    return access(room(), F_OK) == 0;
}

/* The room's text, or its last length - 1 characters where it is longer; Mono frees it. */
char *DapiGetText(const char *buffer, int length, int timeout)
{
    (void)buffer;
    (void)timeout;
    FILE *f = fopen(room(), "rb");
    long size = 0, keep = length > 0 ? length - 1 : 0;
    if (f && fseek(f, 0, SEEK_END) == 0)
        size = ftell(f);
    if (size < 0)
        size = 0;
    if (size > keep)
        size = keep;
    char *text = malloc(size + 1);
    size_t got = 0;
    if (f && fseek(f, -size, SEEK_END) == 0)
        got = fread(text, 1, size, f);
    text[got] = '\0';
    if (f)
        fclose(f);
    return text;
}

int DapiSpeak(const char *txt, int timeout)
{
    (void)timeout;
    const char *avatar = getenv("VZAVATAR");
    return append(avatar && *avatar ? avatar : "Host", ": ", txt);
}

int DapiESP(const char *avatar, const char *txt, int timeout)
{
    (void)timeout;
    char head[512];
    snprintf(head, sizeof head, "ESP to %s", avatar);
    return append(head, ": ", txt);
}
