/*
 * Stand-in for vzdapi.dll, the VZones chat client's library, which can't be had here.
 * It is not the chat client: the chat room is a plain text file that this library reads
 * and appends to, one LF-ended line a message.
 *   VZCHAT_FILE    the chat file (default vzchat.txt in the working directory)
 *   VZCHAT_AVATAR  the own avatar's name, the host's (default Dealer)
 * VZones counts as running while the chat file exists. A player's message to the host is a
 * line "ESP from <name>: <text>" that the tester appends to the file.
 * Built as libvzdapi.so beside PokerSlotsHoster.exe, where Mono finds it for "vzdapi.dll".
 */
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *chat_file(void)
{
    const char *path = getenv("VZCHAT_FILE");
    return (path && *path) ? path : "vzchat.txt";
}

static const char *own_avatar(void)
{
    const char *name = getenv("VZCHAT_AVATAR");
    return (name && *name) ? name : "Dealer";
}

/* Appends one line; the chat file is not created when it is missing. */
static int append_line(const char *prefix, const char *sep, const char *txt)
{
    int fd = open(chat_file(), O_WRONLY | O_APPEND);
    if (fd < 0)
        return 0;
    size_t len = strlen(prefix) + strlen(sep) + strlen(txt) + 2;
    char *line = malloc(len);
    snprintf(line, len, "%s%s%s\n", prefix, sep, txt ? txt : "");
    ssize_t written = write(fd, line, strlen(line));
    free(line);
    close(fd);
    return written > 0;
}

int DapiIsVZThere(void)
{
    return access(chat_file(), F_OK) == 0;
}

int DapiStart(const char *app_name)
{
    (void)app_name;
    return DapiIsVZThere();
}

int DapiStop(void)
{
    return 0;
}

int DapiSpeak(const char *txt, int timeout)
{
    (void)timeout;
    return append_line(own_avatar(), ": ", txt);
}

int DapiESP(const char *avatar, const char *txt, int timeout)
{
    (void)timeout;
    char prefix[512];
    snprintf(prefix, sizeof prefix, "ESP to %s", avatar ? avatar : "");
    return append_line(prefix, ": ", txt);
}

/* Returns the chat text, at most its last length characters, in memory the caller frees. */
char *DapiGetText(char *buffer, int length, int timeout)
{
    (void)buffer;
    (void)timeout;
    char *text = calloc(1, 1);
    FILE *f = fopen(chat_file(), "rb");
    if (!f || length <= 0) {
        if (f)
            fclose(f);
        return text;
    }
    fseek(f, 0, SEEK_END);
    long size = ftell(f);
    long start = size > length ? size - length : 0;
    fseek(f, start, SEEK_SET);
    free(text);
    text = malloc(size - start + 1);
    size_t got = fread(text, 1, size - start, f);
    text[got] = '\0';
    fclose(f);
    return text;
}
