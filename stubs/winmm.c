/* Stand-in for the Windows winmm.dll, built as libwinmm.so beside the program so that Mono finds
   it. mciSendStringA appends each command to the log that WINAPI_STUB_LOG names and reports
   success. It remembers the file each alias opened until "close <alias>", refuses to open an
   alias that is already open, and answers "status <alias> length" with that WAV file's length
   in milliseconds, read from its header. No sound is played. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_ALIASES 64

static char alias_names[MAX_ALIASES][64];
static char alias_files[MAX_ALIASES][1024];
static int alias_count;

static void stub_log(const char *command)
{
    const char *path = getenv("WINAPI_STUB_LOG");
    FILE *log;
    if (path == NULL || (log = fopen(path, "a")) == NULL)
        return;
    fprintf(log, "mciSendStringA %s\n", command);
    fclose(log);
}

static int index_of(const char *alias)
{
    for (int i = 0; i < alias_count; i++)
        if (strcmp(alias_names[i], alias) == 0)
            return i;
    return -1;
}

/* Length in milliseconds of a RIFF WAVE file: data bytes * 1000 / bytes per second. */
static long wav_length_ms(const char *file)
{
    unsigned char header[8];
    uint32_t byte_rate = 0, size;
    long result = -1;
    FILE *wav = fopen(file, "rb");
    if (wav == NULL)
        return -1;
    if (fread(header, 1, 12, wav) == 12 && memcmp(header, "RIFF", 4) == 0) {
        while (fread(header, 1, 8, wav) == 8) {
            size = header[4] | header[5] << 8 | header[6] << 16 | (uint32_t)header[7] << 24;
            if (memcmp(header, "fmt ", 4) == 0) {
                unsigned char fmt[12];
                if (size < 12 || fread(fmt, 1, 12, wav) != 12)
                    break;
                byte_rate = fmt[8] | fmt[9] << 8 | fmt[10] << 16 | (uint32_t)fmt[11] << 24;
                size -= 12;
            } else if (memcmp(header, "data", 4) == 0) {
                if (byte_rate > 0)
                    result = (long)((uint64_t)size * 1000 / byte_rate);
                break;
            }
            fseek(wav, size + (size & 1), SEEK_CUR);
        }
    }
    fclose(wav);
    return result;
}

int mciSendStringA(const char *command, char *result, unsigned int result_length, intptr_t callback)
{
    char alias[64];
    stub_log(command);
    if (result != NULL && result_length > 0)
        result[0] = '\0';
    if (strncmp(command, "open \"", 6) == 0) {
        const char *end = strchr(command + 6, '"');
        const char *named = strstr(command, " alias ");
        if (end == NULL || named == NULL || alias_count == MAX_ALIASES)
            return 0;
        if (index_of(named + 7) >= 0)
            return 289; /* MCIERR_DUPLICATE_ALIAS */
        snprintf(alias_names[alias_count], sizeof alias_names[0], "%s", named + 7);
        snprintf(alias_files[alias_count], sizeof alias_files[0], "%.*s", (int)(end - command - 6), command + 6);
        alias_count++;
    } else if (sscanf(command, "close %63s", alias) == 1) {
        int i = index_of(alias);
        if (i >= 0) {
            alias_count--;
            memcpy(alias_names[i], alias_names[alias_count], sizeof alias_names[0]);
            memcpy(alias_files[i], alias_files[alias_count], sizeof alias_files[0]);
        }
    } else if (sscanf(command, "status %63s length", alias) == 1 && result != NULL) {
        int i = index_of(alias);
        long length = i >= 0 ? wav_length_ms(alias_files[i]) : -1;
        if (length < 0)
            return 263; /* MCIERR_INVALID_DEVICE_NAME */
        snprintf(result, result_length, "%ld", length);
    }
    return 0;
}
