#define _GNU_SOURCE
/* Stand-in for winmm.dll (built as libwinmm.so, which Mono loads for Lib "winmm.dll"): only
 * PlaySoundA and mciSendStringA, the calls the program makes. There is no sound device here:
 * playing reports success, and a recording is kept as its length only, so "save" writes a silent
 * PCM WAV of the time between "record" and "save" (capped by "record ... to N" ms) in the format
 * that "set" asked for. Arguments and results have winmm's own widths (BOOL, MCIERROR, DWORD,
 * UINT, handles). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_SAVED 286
#define MCIERR_DUPLICATE_ALIAS 289

/* The one waveaudio device the program opens ("open new type waveaudio alias mysound"). */
static struct {
    int open;
    char alias[64];
    int channels, rate, bits;
    int recording;
    double start;
    long long limit_ms;
} dev;

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

int PlaySoundA(const char *name, void *hmod, unsigned int flags)
{
    return 1;
}

/* The number after word in text, or def. */
static long long number_after(const char *text, const char *word, long long def)
{
    const char *p = strcasestr(text, word);
    return p != NULL ? atoll(p + strlen(word)) : def;
}

static void put32(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }
static void put16(unsigned char *p, unsigned v) { p[0] = v; p[1] = v >> 8; }

static long long save(const char *path)
{
    char *p = strdup(path), *c;
    size_t len = strlen(p);
    if (len > 1 && p[0] == '"' && p[len - 1] == '"') {
        memmove(p, p + 1, len - 2);
        p[len - 2] = 0;
    }
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    double ms = dev.recording ? now_ms() - dev.start : 0;
    if (dev.limit_ms >= 0 && ms > dev.limit_ms)
        ms = dev.limit_ms;
    unsigned align = dev.channels * dev.bits / 8;
    unsigned data = (unsigned)(ms * dev.rate / 1000) * align;
    unsigned char h[44];
    memcpy(h, "RIFF", 4); put32(h + 4, 36 + data); memcpy(h + 8, "WAVEfmt ", 8);
    put32(h + 16, 16); put16(h + 20, 1); put16(h + 22, dev.channels); put32(h + 24, dev.rate);
    put32(h + 28, dev.rate * align); put16(h + 32, align); put16(h + 34, dev.bits);
    memcpy(h + 36, "data", 4); put32(h + 40, data);
    FILE *f = fopen(p, "wb");
    free(p);
    if (f == NULL)
        return MCIERR_FILE_NOT_SAVED;
    int ok = fwrite(h, 1, 44, f) == 44;
    unsigned char silence[4096];
    memset(silence, dev.bits == 8 ? 0x80 : 0, sizeof silence);
    while (ok && data > 0) {
        unsigned n = data < sizeof silence ? data : sizeof silence;
        ok = fwrite(silence, 1, n, f) == n;
        data -= n;
    }
    return fclose(f) == 0 && ok ? 0 : MCIERR_FILE_NOT_SAVED;
}

unsigned int mciSendStringA(const char *command, char *returnString, unsigned int returnLength, void *callback)
{
    char verb[16], alias[64];
    int rest = 0;
    if (command == NULL || sscanf(command, "%15s %63s %n", verb, alias, &rest) < 2)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (strcasecmp(verb, "open") == 0) {
        const char *a = strcasestr(command, " alias ");
        if (dev.open)
            return MCIERR_DUPLICATE_ALIAS;
        if (a == NULL || sscanf(a + 7, "%63s", dev.alias) != 1)
            return MCIERR_UNRECOGNIZED_COMMAND;
        dev.open = 1;
        dev.channels = 1;
        dev.rate = 11025;
        dev.bits = 8;
        dev.recording = 0;
        return 0;
    }
    if (!dev.open || strcasecmp(alias, dev.alias) != 0)
        return MCIERR_INVALID_DEVICE_NAME;
    if (strcasecmp(verb, "set") == 0) {
        dev.channels = (int)number_after(command, " channels ", dev.channels);
        dev.rate = (int)number_after(command, " samplespersec ", dev.rate);
        dev.bits = (int)number_after(command, " bitspersample ", dev.bits);
        return 0;
    }
    if (strcasecmp(verb, "record") == 0) {
        dev.recording = 1;
        dev.start = now_ms();
        dev.limit_ms = number_after(command, " to ", -1);
        return 0;
    }
    if (strcasecmp(verb, "save") == 0)
        return save(command + rest);
    if (strcasecmp(verb, "close") == 0) {
        dev.open = 0;
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}
