/* Stands in for DoDoC.dll's cpuInfo (DllImport in MelveTix/src/CSNOFunction.cs).
   Returns the first processor's identity from /proc/cpuinfo: vendor, family,
   model, stepping and model name joined with spaces, in malloc'ed memory (the
   runtime frees a returned string). Never NULL: empty text when unreadable. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

char *cpuInfo(void)
{
    static const char *keys[] = { "vendor_id", "cpu family", "model", "stepping", "model name" };
    char *vals[5] = { 0 };
    char line[512];
    size_t total = 1;
    FILE *f = fopen("/proc/cpuinfo", "r");
    while (f && fgets(line, sizeof line, f) && line[0] != '\n') {
        char *colon = strchr(line, ':');
        if (!colon) continue;
        char *end = colon;
        while (end > line && (end[-1] == ' ' || end[-1] == '\t')) end--;
        *end = 0;
        char *v = colon + 1;
        v += strspn(v, " \t");
        v[strcspn(v, "\n")] = 0;
        for (int i = 0; i < 5; i++)
            if (!vals[i] && strcmp(line, keys[i]) == 0) {
                vals[i] = strdup(v);
                total += strlen(v) + 1;
            }
    }
    if (f) fclose(f);
    char *out = malloc(total);
    if (!out) return NULL;
    out[0] = 0;
    for (int i = 0; i < 5; i++) {
        if (!vals[i]) continue;
        if (out[0]) strcat(out, " ");
        strcat(out, vals[i]);
        free(vals[i]);
    }
    return out;
}
