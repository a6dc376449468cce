/* Stand-in for Windows Notepad: writes the named text file to standard output. */
#include <stdio.h>
#include <string.h>

/* The name comes without its backslashes (\EVRILIX\X.TXT arrives as EVRILIXX.TXT), so a name
   that is not found is tried as /FOLDER/FILE at each place it can be split. */
int main(int argc, char **argv)
{
    char put[4096];
    const char *ime;
    FILE *f;
    size_t i, n;
    int c;
    if (argc < 2)
        return 0;
    ime = argv[1];
    n = strlen(ime);
    f = fopen(ime, "r");
    for (i = 1; !f && i < n && n + 3 < sizeof put; i++) {
        snprintf(put, sizeof put, "/%.*s/%s", (int)i, ime, ime + i);
        f = fopen(put, "r");
    }
    if (!f) {
        fprintf(stderr, "notepad: %s not found\n", ime);
        return 1;
    }
    while ((c = getc(f)) != EOF)
        putchar(c);
    fclose(f);
    return 0;
}
