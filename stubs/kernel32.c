/* Stand-in for the Windows kernel32.dll CopyFileEx on Linux, loaded by Mono through the
   dllmap in each program's .exe.config. It copies the file for real (keeping its last write
   time, as Windows does), replaces an existing target unless flag 1 (fail if exists) is
   given, calls the progress routine after each chunk and returns non-zero on success.
   Backslashes in the paths are read as folder separators. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>
#include <utime.h>

typedef int32_t (*progress_routine)(int64_t, int64_t, int64_t, int64_t, int32_t, int32_t, int32_t, int32_t, int32_t);

static char *unix_path(const char *path)
{
    char *copy = strdup(path);
    for (char *c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

int32_t CopyFileEx(const char *existing, const char *target, progress_routine progress, int32_t data, int64_t *cancel, int32_t flags)
{
    char *src = unix_path(existing), *dst = unix_path(target);
    int32_t ok = 0;
    struct stat info;
    FILE *in = NULL, *out = NULL;
    if (stat(src, &info) != 0 || ((flags & 1) && access(dst, F_OK) == 0))
        goto done;
    in = fopen(src, "rb");
    out = in ? fopen(dst, "wb") : NULL;
    if (!out)
        goto done;
    char buffer[65536];
    size_t n;
    int64_t copied = 0;
    ok = 1;
    while ((n = fread(buffer, 1, sizeof buffer, in)) > 0) {
        if (fwrite(buffer, 1, n, out) != n || (cancel && *cancel)) {
            ok = 0;
            break;
        }
        copied += n;
        /* 0 continues, 1 cancels (the target is removed), 2 stops */
        if (progress && progress(info.st_size, copied, info.st_size, copied, 1, 0, 0, 0, data) != 0) {
            ok = 0;
            break;
        }
    }
done:
    if (in)
        fclose(in);
    if (out) {
        fclose(out);
        if (ok) {
            struct utimbuf times = {info.st_atime, info.st_mtime};
            utime(dst, &times);
        } else {
            unlink(dst);
        }
    }
    free(src);
    free(dst);
    return ok;
}
