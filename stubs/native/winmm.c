/* Stand-in for winmm.dll's mciSendStringA (Mono loads it as libwinmm.dll.so), for the waveaudio
 * commands of the maps window: open new Type waveaudio Alias <a>, record <a>, save <a> "file",
 * close <a>. There is no microphone here: save writes a valid WAV file of silence, as long as
 * the recording lasted. Returns 0 on success and an MCI error number otherwise. */
#define _GNU_SOURCE
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define RATE 11025
static char alias[64] = "";
static double started = -1;

static double now(void) {
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

static void put32(FILE *f, uint32_t v) { fwrite(&v, 4, 1, f); }
static void put16(FILE *f, uint16_t v) { fwrite(&v, 2, 1, f); }

static int save(const char *path) {
    char p[1024];
    snprintf(p, sizeof p, "%s", path);
    for (char *c = p; *c; c++) if (*c == '\\') *c = '/';
    FILE *f = fopen(p, "wb");
    if (!f) return 275; /* MCIERR_FILE_NOT_FOUND */
    uint32_t samples = started < 0 ? 0 : (uint32_t)((now() - started) * RATE);
    fwrite("RIFF", 1, 4, f); put32(f, 36 + samples);
    fwrite("WAVEfmt ", 1, 8, f); put32(f, 16); put16(f, 1); put16(f, 1);
    put32(f, RATE); put32(f, RATE); put16(f, 1); put16(f, 8);
    fwrite("data", 1, 4, f); put32(f, samples);
    for (uint32_t i = 0; i < samples; i++) fputc(128, f);
    fclose(f);
    return 0;
}

int32_t mciSendStringA(const char *command, char *ret, int32_t retLength, int32_t callback) {
    char verb[32] = "", name[64] = "", rest[1024] = "";
    if (ret && retLength > 0) ret[0] = 0;
    if (sscanf(command, "%31s %63s %1023[^\n]", verb, name, rest) < 2) return 261; /* MCIERR_UNRECOGNIZED_COMMAND */
    if (!strcasecmp(verb, "open")) {
        const char *a = strcasestr(command, " alias ");
        if (!a || alias[0]) return 289; /* MCIERR_DUPLICATE_ALIAS */
        sscanf(a + 7, "%63s", alias);
        started = -1;
        return 0;
    }
    if (strcmp(name, alias)) return 263; /* MCIERR_INVALID_DEVICE_NAME */
    if (!strcasecmp(verb, "record")) { started = now(); return 0; }
    if (!strcasecmp(verb, "save")) {
        char *q = strchr(rest, '"');
        if (q) { q++; char *e = strchr(q, '"'); if (e) *e = 0; } else q = rest;
        return save(q);
    }
    if (!strcasecmp(verb, "close")) { alias[0] = 0; started = -1; return 0; }
    return 261;
}
