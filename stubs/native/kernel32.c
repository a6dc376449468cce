/* Stand-in for the Windows kernel32 locale calls: GetSystemDefaultLCID, GetLocaleInfoA, SetLocaleInfoA. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define LOCALE_SSHORTDATE 0x1F

/* The short date format is kept in a small file, as the system keeps it between runs:
   $KERNEL32_SSHORTDATE, or ~/.kernel32-sshortdate. Without the file it is d.M.yyyy. */
static const char *datoteka(char *buf, size_t n)
{
    const char *p = getenv("KERNEL32_SSHORTDATE");
    if (p && *p)
        return p;
    p = getenv("HOME");
    snprintf(buf, n, "%s/.kernel32-sshortdate", p && *p ? p : "/tmp");
    return buf;
}

int GetSystemDefaultLCID(void)
{
    return 0x241A; /* Serbian (Latin, Serbia) */
}

/* As Windows: with cchData 0 the length with the closing null, else the buffer filled. */
int GetLocaleInfoA(int locale, int lctype, char *data, int cch)
{
    char put[4096], fmt[256] = "d.M.yyyy";
    FILE *f;
    int n;
    (void)locale;
    if (lctype != LOCALE_SSHORTDATE)
        return 0;
    f = fopen(datoteka(put, sizeof put), "r");
    if (f) {
        if (fgets(fmt, sizeof fmt, f))
            fmt[strcspn(fmt, "\r\n")] = 0;
        fclose(f);
    }
    n = (int)strlen(fmt) + 1;
    if (cch == 0)
        return n;
    if (!data || cch < n)
        return 0;
    memcpy(data, fmt, n);
    return n;
}

int SetLocaleInfoA(int locale, int lctype, const char *data)
{
    char put[4096];
    FILE *f;
    (void)locale;
    if (lctype != LOCALE_SSHORTDATE || !data)
        return 0;
    f = fopen(datoteka(put, sizeof put), "w");
    if (!f)
        return 0;
    fprintf(f, "%s\n", data);
    return fclose(f) == 0;
}
