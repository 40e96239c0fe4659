/*
 * Stand-in for winmm.dll's MCI string interface (mciSendStringA, mciGetErrorStringA), as
 * MciPlayClass calls it: a plain sound device with no audio output. It keeps the devices opened
 * under an alias ("open \"file\" alias NAME", the file must exist), and "play NAME [repeat]",
 * "pause NAME", "stop NAME", "close NAME" and "status NAME mode" act on them. Every command is
 * logged to stderr as "winmm: <command>". Errors use the MCI numbers.
 */
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_DUPLICATE_ALIAS 289
#define MCIERR_MISSING_PARAMETER 273
#define MAX_DEV 16

struct device {
    char alias[64];
    char file[512];
    const char *mode; /* "stopped", "playing", "paused" */
    int repeat;
};

static struct device devices[MAX_DEV];

static struct device *find(const char *alias)
{
    for (int i = 0; i < MAX_DEV; i++)
        if (devices[i].alias[0] && strcasecmp(devices[i].alias, alias) == 0)
            return &devices[i];
    return NULL;
}

/* Next word of s into w (a "quoted" word keeps its spaces); returns the rest. */
static const char *word(const char *s, char *w, size_t n)
{
    size_t k = 0;
    while (*s && isspace((unsigned char)*s))
        s++;
    if (*s == '"') {
        s++;
        while (*s && *s != '"') {
            if (k + 1 < n)
                w[k++] = *s;
            s++;
        }
        if (*s == '"')
            s++;
    } else {
        while (*s && !isspace((unsigned char)*s)) {
            if (k + 1 < n)
                w[k++] = *s;
            s++;
        }
    }
    w[k] = 0;
    return s;
}

static void answer(char *ret, int64_t len, const char *text)
{
    if (ret && len > 0) {
        strncpy(ret, text, (size_t)len - 1);
        ret[len - 1] = 0;
    }
}

int mciSendStringA(const char *command, char *ret, unsigned int ret_len, void *hwnd)
{
    char verb[32], name[512], arg[512];
    const char *s;
    struct device *d;
    (void)hwnd;
    if (command == NULL)
        return -1;
    fprintf(stderr, "winmm: %s\n", command);
    s = word(command, verb, sizeof verb);
    s = word(s, name, sizeof name);
    if (name[0] == 0)
        return MCIERR_MISSING_PARAMETER;
    if (strcasecmp(verb, "open") == 0) {
        s = word(s, arg, sizeof arg);
        if (strcasecmp(arg, "alias") != 0)
            return MCIERR_MISSING_PARAMETER;
        word(s, arg, sizeof arg);
        if (access(name, R_OK) != 0)
            return MCIERR_FILE_NOT_FOUND;
        if (find(arg))
            return MCIERR_DUPLICATE_ALIAS;
        for (int i = 0; i < MAX_DEV; i++) {
            if (devices[i].alias[0] == 0) {
                snprintf(devices[i].alias, sizeof devices[i].alias, "%s", arg);
                snprintf(devices[i].file, sizeof devices[i].file, "%s", name);
                devices[i].mode = "stopped";
                devices[i].repeat = 0;
                return 0;
            }
        }
        return MCIERR_INVALID_DEVICE_NAME;
    }
    d = find(name);
    if (d == NULL)
        return MCIERR_INVALID_DEVICE_NAME;
    word(s, arg, sizeof arg);
    if (strcasecmp(verb, "play") == 0) {
        d->mode = "playing";
        d->repeat = strcasecmp(arg, "repeat") == 0;
    } else if (strcasecmp(verb, "pause") == 0) {
        d->mode = "paused";
    } else if (strcasecmp(verb, "stop") == 0) {
        d->mode = "stopped";
    } else if (strcasecmp(verb, "close") == 0) {
        d->alias[0] = 0;
    } else if (strcasecmp(verb, "status") == 0 && strcasecmp(arg, "mode") == 0) {
        answer(ret, ret_len, d->mode);
    } else {
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    return 0;
}

int mciGetErrorStringA(int error, char *buffer, unsigned int length)
{
    const char *text;
    switch (error) {
    case MCIERR_UNRECOGNIZED_COMMAND: text = "The specified command is not recognized."; break;
    case MCIERR_INVALID_DEVICE_NAME: text = "The specified device is not open or is not recognized."; break;
    case MCIERR_MISSING_PARAMETER: text = "The specified command requires a parameter."; break;
    case MCIERR_FILE_NOT_FOUND: text = "The specified file cannot be found."; break;
    case MCIERR_DUPLICATE_ALIAS: text = "The specified alias is already used."; break;
    default: return 0;
    }
    answer(buffer, length, text);
    return 1;
}
