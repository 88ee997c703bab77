/* Stand-in for mp3player.dll (built as libmp3player.so, which Mono loads for Lib "mp3player.dll"):
 * only the functions the program calls. ConvertMP3ToWAV decodes with libmpg123 into one WAV
 * format for every file (mono, 16-bit, 22050 Hz PCM, 44-byte header), the format of the pause
 * clips, so ConcatenateWAVFiles can join them. There is no sound device here: PlayMP3 and StopMP3
 * only report success. Paths arrive with Windows backslashes and are turned into "/".
 * Every function returns 0 on success and -1 on failure. */
#include <mpg123.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <unistd.h>

#define RATE 22050

static char *slashes(const char *path)
{
    char *s = strdup(path), *c;
    for (c = s; *c; c++)
        if (*c == '\\')
            *c = '/';
    return s;
}

static void put32(unsigned char *p, uint32_t v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }
static void put16(unsigned char *p, uint16_t v) { p[0] = v; p[1] = v >> 8; }
static uint32_t get32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (uint32_t)p[3] << 24; }
static uint16_t get16(const unsigned char *p) { return p[0] | p[1] << 8; }

/* Writes a 44-byte PCM WAV header at the start of f. */
static int write_header(FILE *f, int channels, int rate, int bits, uint32_t data_bytes)
{
    unsigned char h[44];
    memcpy(h, "RIFF", 4); put32(h + 4, 36 + data_bytes); memcpy(h + 8, "WAVEfmt ", 8);
    put32(h + 16, 16); put16(h + 20, 1); put16(h + 22, channels); put32(h + 24, rate);
    put32(h + 28, rate * channels * bits / 8); put16(h + 32, channels * bits / 8); put16(h + 34, bits);
    memcpy(h + 36, "data", 4); put32(h + 40, data_bytes);
    return fseek(f, 0, SEEK_SET) == 0 && fwrite(h, 1, 44, f) == 44 ? 0 : -1;
}

/* Reads the format and finds the data chunk of a WAV file: its offset and its size, cut to what
 * the file holds. */
static int read_wav(FILE *f, int *channels, int *rate, int *bits, long *data_pos, uint32_t *data_size)
{
    unsigned char h[16];
    long end;
    int have_fmt = 0;
    if (fseek(f, 0, SEEK_END) != 0 || (end = ftell(f)) < 12 || fseek(f, 0, SEEK_SET) != 0
        || fread(h, 1, 12, f) != 12 || memcmp(h, "RIFF", 4) != 0 || memcmp(h + 8, "WAVE", 4) != 0)
        return -1;
    while (fread(h, 1, 8, f) == 8) {
        uint32_t size = get32(h + 4);
        long pos = ftell(f);
        if (memcmp(h, "fmt ", 4) == 0) {
            if (size < 16 || fread(h, 1, 16, f) != 16)
                return -1;
            *channels = get16(h + 2); *rate = get32(h + 4); *bits = get16(h + 14);
            have_fmt = 1;
        } else if (memcmp(h, "data", 4) == 0) {
            *data_pos = pos;
            *data_size = (uint32_t)end - pos < size ? (uint32_t)(end - pos) : size;
            return have_fmt ? 0 : -1;
        }
        if (fseek(f, pos + size + (size & 1), SEEK_SET) != 0)
            return -1;
    }
    return -1;
}

int ConvertMP3ToWAV(const char *src, const char *dst)
{
    char *s = slashes(src), *d = slashes(dst);
    unsigned char buf[16384];
    size_t done;
    uint32_t total = 0;
    int err = MPG123_OK;
    FILE *out = NULL;
    mpg123_handle *mh = mpg123_new(NULL, &err);
    if (mh != NULL) {
        mpg123_param(mh, MPG123_ADD_FLAGS, MPG123_QUIET, 0);
        mpg123_format_none(mh);
        mpg123_format(mh, RATE, MPG123_MONO, MPG123_ENC_SIGNED_16);
        err = mpg123_open(mh, s);
    }
    if (mh != NULL && err == MPG123_OK && (out = fopen(d, "wb")) != NULL && write_header(out, 1, RATE, 16, 0) == 0) {
        do {
            err = mpg123_read(mh, buf, sizeof buf, &done);
            if (done > 0 && fwrite(buf, 1, done, out) == done)
                total += done;
        } while (err == MPG123_OK || err == MPG123_NEW_FORMAT);
        if (write_header(out, 1, RATE, 16, total) != 0)
            err = MPG123_ERR;
    }
    if (out != NULL && fclose(out) != 0)
        err = MPG123_ERR;
    if (mh != NULL)
        mpg123_delete(mh);
    free(s);
    free(d);
    return out != NULL && err == MPG123_DONE ? 0 : -1;
}

/* Appends the samples of src to dsc and fixes dsc's sizes; a missing dsc is created with src's
 * format and samples. Both must share one format. */
int ConcatenateWAVFiles(const char *src, const char *dsc)
{
    char *s = slashes(src), *d = slashes(dsc);
    unsigned char buf[16384];
    int sch, srate, sbits, dch, drate, dbits, ok = -1;
    long spos, dpos;
    uint32_t ssize, dsize, copied = 0;
    FILE *in = fopen(s, "rb"), *out = NULL;
    if (in != NULL && read_wav(in, &sch, &srate, &sbits, &spos, &ssize) == 0) {
        if ((out = fopen(d, "r+b")) != NULL) {
            if (read_wav(out, &dch, &drate, &dbits, &dpos, &dsize) != 0 || dch != sch || drate != srate || dbits != sbits) {
                fclose(out);
                out = NULL;
            }
        } else if ((out = fopen(d, "w+b")) != NULL) {
            dpos = 44;
            dsize = 0;
            if (write_header(out, sch, srate, sbits, 0) != 0) {
                fclose(out);
                out = NULL;
            }
        }
    }
    if (out != NULL && fseek(in, spos, SEEK_SET) == 0 && fseek(out, dpos + dsize, SEEK_SET) == 0) {
        while (copied < ssize) {
            size_t n = fread(buf, 1, ssize - copied < sizeof buf ? ssize - copied : sizeof buf, in);
            if (n == 0 || fwrite(buf, 1, n, out) != n)
                break;
            copied += n;
        }
        unsigned char sizes[4];
        put32(sizes, dsize + copied);
        if (copied == ssize && fflush(out) == 0 && ftruncate(fileno(out), dpos + dsize + copied) == 0
            && fseek(out, dpos - 4, SEEK_SET) == 0 && fwrite(sizes, 1, 4, out) == 4) {
            put32(sizes, dpos + dsize + copied - 8);
            if (fseek(out, 4, SEEK_SET) == 0 && fwrite(sizes, 1, 4, out) == 4)
                ok = 0;
        }
    }
    if (out != NULL && fclose(out) != 0)
        ok = -1;
    if (in != NULL)
        fclose(in);
    free(s);
    free(d);
    return ok;
}

int PlayMP3(const char *path)
{
    return 0;
}

int StopMP3(void)
{
    return 0;
}
