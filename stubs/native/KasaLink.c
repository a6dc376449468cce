/* Stand-in for the fiscal printer and its link program: answers the register's exchange files and prints to a journal. */
/*
 * KasaLink TIPKASE PUTKAKASI PUTIZKASE PUTZAKOMANDE PUTZAARHIVU DATA
 *
 * Watches the exchange folders (a backslash in a path counts as a slash) and answers as the
 * printer of that type does:
 *   FP550, GP550, FP550V7: ABC_001.TXT in PUTKAKASI -> ABC_001.OK (",<fiscal number>") or
 *     ABC_001.ERR (one line of text) in PUTIZKASE; CMD_001.TXT in PUTZAKOMANDE -> CMD_001.OK
 *     (or CMD_001.ERR for a command it does not know) in PUTIZKASE.
 *   COLIBRI, FAVORITE: NNNNN.BON in PUTKAKASI -> ISECAKnnnnnn.TXT in PUTZAARHIVU/yyyymmdd, or
 *     NNNNN.OPIS and NNNNN.ERR in PUTIZKASE; ik.sys in PUTZAKOMANDE -> ik.sys in PUTZAARHIVU.
 *   HCPKasa: RAC_NNNNNN.XML in PUTKAKASI -> RAC_NNNNNN.OK or RAC_NNNNNN.ERR in PUTIZKASE;
 *     ART_*.XML in PUTKAKASI are taken in.
 * A printed receipt is appended to DATA/TRAKA.TXT (the paper roll); the last fiscal number is
 * kept in DATA/BROJAC.TXT.
 */
#include <ctype.h>
#include <dirent.h>
#include <errno.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

static char tip[64], ka[4096], iz[4096], kom[4096], arh[4096], data[4096];

/* Text of one receipt while it is read: its items and its payments. */
static char stavke[65536], placanja[8192];
static size_t ds, dp;

static void dodaj(char *buf, size_t *d, size_t cap, const char *fmt, ...)
{
    va_list a;
    int n;
    va_start(a, fmt);
    n = vsnprintf(buf + *d, cap - *d, fmt, a);
    va_end(a);
    if (n > 0)
        *d = (*d + n < cap) ? *d + n : cap - 1;
}

static void putanja(char *dst, const char *src)
{
    size_t n;
    snprintf(dst, 4096, "%s", src);
    for (char *p = dst; *p; p++)
        if (*p == '\\')
            *p = '/';
    n = strlen(dst);
    while (n > 1 && dst[n - 1] == '/')
        dst[--n] = 0;
}

static char *citaj(const char *p)
{
    FILE *f = fopen(p, "rb");
    char *t;
    long n;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    t = malloc(n + 1);
    n = (long)fread(t, 1, n, f);
    t[n] = 0;
    fclose(f);
    return t;
}

/* An answer is always created anew, so that the program's watcher sees it created. */
static void pisi(const char *dir, const char *ime, const char *tekst)
{
    char p[8192];
    FILE *f;
    snprintf(p, sizeof p, "%s/%s", dir, ime);
    unlink(p);
    f = fopen(p, "wb");
    if (!f) {
        printf("ne mogu da pisem %s: %s\n", p, strerror(errno));
        return;
    }
    fputs(tekst, f);
    fclose(f);
    printf("%s -> %s\n", ime, dir);
}

static int postoji(const char *p)
{
    struct stat s;
    return stat(p, &s) == 0 && S_ISREG(s.st_mode);
}

/* Takes a file in: waits for its writer to finish, reads it and removes it. */
static char *uzmi(const char *p)
{
    char *t;
    usleep(300000);
    t = citaj(p);
    unlink(p);
    return t;
}

/* The byte where the given character starts: the program counts columns in characters (UTF-8). */
static size_t bajt(const char *l, size_t znakova)
{
    size_t i = 0;
    while (l[i] && znakova--)
        for (i++; (l[i] & 0xC0) == 0x80; i++)
            ;
    return i;
}

/* Bytes a to b of the line, without the spaces around them. */
static void izrezi(const char *l, size_t a, size_t b, char *out)
{
    while (a < b && l[a] == ' ')
        a++;
    while (b > a && l[b - 1] == ' ')
        b--;
    memcpy(out, l + a, b - a);
    out[b - a] = 0;
}

static void polje(const char *l, size_t od, size_t sirina, char *out)
{
    size_t a = bajt(l, od);
    izrezi(l, a, a + bajt(l + a, sirina), out);
}

static int broj(const char *s, double *v)
{
    char *e;
    if (!*s)
        return 0;
    *v = strtod(s, &e);
    return *e == 0;
}

static int cifre(const char *l, size_t od, size_t n, long *v)
{
    char b[32];
    for (size_t i = 0; i < n; i++)
        if (!isdigit((unsigned char)l[od + i]))
            return 0;
    memcpy(b, l + od, n);
    b[n] = 0;
    *v = atol(b);
    return 1;
}

static long centi(double v)
{
    return (long)(v * 100 + (v < 0 ? -0.5 : 0.5));
}

static long ukupno, placeno;

static void stavka(const char *sifra, const char *naziv, double cena, double kol)
{
    long iznos = centi(cena * kol);
    ukupno += iznos;
    dodaj(stavke, &ds, sizeof stavke, "%-13s %s\n%14.3f x %10.2f = %10.2f\n", sifra, naziv, kol, cena,
          iznos / 100.0);
}

static void placanje(const char *nacin, long iznos)
{
    placeno += iznos;
    dodaj(placanja, &dp, sizeof placanja, "%-26s %12.2f\n", nacin, iznos / 100.0);
}

static void novi(void)
{
    ds = dp = 0;
    stavke[0] = placanja[0] = 0;
    ukupno = placeno = 0;
}

/* Checks the receipt that was read; prints it under the next fiscal number, or says why not. */
static const char *zavrsi(const char *kasir, int *broj_isecka)
{
    char p[8192], b[64];
    FILE *f;
    int n = 0;
    time_t t = time(NULL);
    struct tm *v = localtime(&t);
    if (ds == 0)
        return "RACUN BEZ STAVKI";
    if (placeno < ukupno)
        return "NIJE PLACEN CEO IZNOS RACUNA";
    snprintf(p, sizeof p, "%s/BROJAC.TXT", data);
    f = fopen(p, "r");
    if (f) {
        if (fgets(b, sizeof b, f))
            n = atoi(b);
        fclose(f);
    }
    n++;
    f = fopen(p, "w");
    if (f) {
        fprintf(f, "%d\n", n);
        fclose(f);
    }
    snprintf(p, sizeof p, "%s/TRAKA.TXT", data);
    f = fopen(p, "a");
    if (f) {
        fprintf(f, "========================================\n");
        fprintf(f, "FISKALNI ISECAK BR. %d\n%02d.%02d.%04d %02d:%02d:%02d\n", n, v->tm_mday, v->tm_mon + 1,
                v->tm_year + 1900, v->tm_hour, v->tm_min, v->tm_sec);
        fputs(stavke, f);
        fprintf(f, "----------------------------------------\n%-26s %12.2f\n", "UKUPNO", ukupno / 100.0);
        fputs(placanja, f);
        if (placeno > ukupno)
            fprintf(f, "%-26s %12.2f\n", "KUSUR", (placeno - ukupno) / 100.0);
        if (kasir && *kasir)
            fprintf(f, "KASIR %s\n", kasir);
        fclose(f);
    }
    printf("isecak %d stampan\n", n);
    *broj_isecka = n;
    return NULL;
}

/* FP550, GP550, FP550V7: PisiArt's fixed columns (name 50 wide, 40 for FP550V7). */
static const char *racun_fp(char *t, int *n)
{
    static char greska[128];
    size_t w = strcmp(tip, "FP550V7") == 0 ? 40 : 50;
    char sifra[96], naziv[256], c[64], k[64], kasir[256] = "";
    double cena, kol;
    int red = 0;
    novi();
    for (char *s, *l = strtok_r(t, "\n", &s); l; l = strtok_r(NULL, "\n", &s)) {
        red++;
        l[strcspn(l, "\r")] = 0;
        if (!*l)
            continue;
        polje(l, 0, 20, sifra);
        polje(l, 21, w, naziv);
        polje(l, 21 + w, 10, c);
        polje(l, 31 + w, 10, k);
        if (!strcmp(sifra, "END_OF_SALE") || !strcmp(sifra, "KRAJBONA") || !strcmp(sifra, "END_OF_PAY") ||
            !strcmp(sifra, "USER_ID"))
            continue;
        if (!strcmp(sifra, "USER_NAME")) {
            snprintf(kasir, sizeof kasir, "%s", naziv);
            continue;
        }
        if (!strncmp(sifra, "PAY_", 4)) {
            const char *nacin = NULL;
            if (!strcmp(sifra, "PAY_CASH") || !strcmp(sifra, "PAY_3"))
                nacin = "GOTOVINA";
            if (!strcmp(sifra, "PAY_CHEQUE") || !strcmp(sifra, "PAY_1"))
                nacin = "CEK";
            if (!strcmp(sifra, "PAY_DEBIT") || !strcmp(sifra, "PAY_2"))
                nacin = "KARTICA";
            if (!nacin || !broj(c, &cena) || cena < 0)
                goto los;
            placanje(nacin, centi(cena));
            continue;
        }
        if (!*sifra || !broj(c, &cena) || !broj(k, &kol) || cena <= 0 || kol <= 0)
            goto los;
        stavka(sifra, naziv, cena, kol);
    }
    return zavrsi(kasir, n);
los:
    snprintf(greska, sizeof greska, "NEISPRAVAN RED %d RACUNA", red);
    return greska;
}

/* COLIBRI, FAVORITE: records 100 (header), 200 (item, hundredths and thousandths), 300 (payment). */
static const char *racun_bon(char *t, int *n)
{
    static char greska[128];
    char sifra[64], naziv[256], kasir[64] = "";
    long cena, kol, iznos;
    int red = 0;
    novi();
    for (char *s, *l = strtok_r(t, "\n", &s); l; l = strtok_r(NULL, "\n", &s)) {
        size_t d;
        red++;
        l[strcspn(l, "\r")] = 0;
        d = strlen(l);
        if (!d)
            continue;
        if (!strncmp(l, "100", 3) && d >= 23) {
            snprintf(kasir, sizeof kasir, "%s", l + 23);
            continue;
        }
        /* The name is as wide as the register's name length, so the item is read from its end:
           price 9, quantity 8, "00", code 13, "0", tax 1. */
        if (!strncmp(l, "200", 3) && d >= 3 + 34 && d - 34 - 3 < sizeof naziv) {
            if (!cifre(l, d - 34, 9, &cena) || !cifre(l, d - 25, 8, &kol) || cena <= 0 || kol <= 0)
                goto los;
            izrezi(l, 3, d - 34, naziv);
            izrezi(l, d - 15, d - 2, sifra);
            stavka(sifra, naziv, cena / 100.0, kol / 1000.0);
            continue;
        }
        if (!strncmp(l, "300", 3) && d == 16 && cifre(l, 3, 11, &iznos)) {
            const char *nacin = !strcmp(l + 14, "00") ? "GOTOVINA"
                              : !strcmp(l + 14, "01") ? "CEK"
                              : !strcmp(l + 14, "02") ? "KARTICA" : NULL;
            if (!nacin)
                goto los;
            placanje(nacin, iznos);
            continue;
        }
        goto los;
    }
    return zavrsi(kasir, n);
los:
    snprintf(greska, sizeof greska, "NEISPRAVAN RED %d BONA", red);
    return greska;
}

static int atribut(const char *l, const char *ime, char *out, size_t cap)
{
    char trazi[32];
    const char *a, *b;
    snprintf(trazi, sizeof trazi, " %s='", ime);
    a = strstr(l, trazi);
    if (!a)
        return 0;
    a += strlen(trazi);
    b = strchr(a, '\'');
    if (!b || (size_t)(b - a) >= cap)
        return 0;
    memcpy(out, a, b - a);
    out[b - a] = 0;
    return 1;
}

/* HCPKasa: <RACUN> with <DATA BCR PRC AMN/> items and <DATA PAY AMN/> payments. */
static const char *racun_xml(char *t, int *n)
{
    char sifra[64], c[64], k[64], pay[8];
    double cena, kol;
    if (!strstr(t, "<RACUN>") || !strstr(t, "</RACUN>"))
        return "RACUN NIJE POTPUN";
    novi();
    for (char *s, *l = strtok_r(t, "\n", &s); l; l = strtok_r(NULL, "\n", &s)) {
        if (!strstr(l, "<DATA "))
            continue;
        if (atribut(l, "BCR", sifra, sizeof sifra)) {
            if (!atribut(l, "PRC", c, sizeof c) || !atribut(l, "AMN", k, sizeof k) || !broj(c, &cena) ||
                !broj(k, &kol) || cena <= 0 || kol <= 0)
                return "NEISPRAVNA STAVKA RACUNA";
            stavka(sifra, "", cena, kol);
        } else if (atribut(l, "PAY", pay, sizeof pay) && atribut(l, "AMN", c, sizeof c) && broj(c, &cena) &&
                   (!strcmp(pay, "G") || !strcmp(pay, "K") || !strcmp(pay, "C"))) {
            placanje(!strcmp(pay, "G") ? "GOTOVINA" : !strcmp(pay, "K") ? "KARTICA" : "CEK", centi(cena));
        } else
            return "NEISPRAVAN RED RACUNA";
    }
    return zavrsi("", n);
}

static void fp(void)
{
    char p[8192], odg[160], *t;
    const char *greska;
    int n;
    snprintf(p, sizeof p, "%s/ABC_001.TXT", ka);
    if (postoji(p) && (t = uzmi(p))) {
        greska = racun_fp(t, &n);
        free(t);
        if (greska) {
            snprintf(odg, sizeof odg, "%s\n", greska);
            pisi(iz, "ABC_001.ERR", odg);
        } else {
            snprintf(odg, sizeof odg, ",%d", n);
            pisi(iz, "ABC_001.OK", odg);
        }
    }
    /* Display lines (DSPnn text; 10 and 20 for FP550V7) and 140, delete the articles. */
    snprintf(p, sizeof p, "%s/CMD_001.TXT", kom);
    if (postoji(p) && (t = uzmi(p))) {
        int dobro = 1;
        for (char *s, *l = strtok_r(t, "\n", &s); l; l = strtok_r(NULL, "\n", &s)) {
            l[strcspn(l, "\r")] = 0;
            if (!strcmp(l, "140")) {
                FILE *f;
                snprintf(p, sizeof p, "%s/TRAKA.TXT", data);
                if ((f = fopen(p, "a"))) {
                    fprintf(f, "========================================\nOBRISANI SVI ARTIKLI\n");
                    fclose(f);
                }
                printf("artikli obrisani\n");
            } else if (!strncmp(l, "DSP", 3) || !strncmp(l, "10 ", 3) || !strncmp(l, "20 ", 3))
                printf("displej: %s\n", l + strspn(l + 3, "0123456789 ") + 3);
            else if (*l)
                dobro = 0;
        }
        free(t);
        if (dobro)
            pisi(iz, "CMD_001.OK", "");
        else
            pisi(iz, "CMD_001.ERR", "NEPOZNATA KOMANDA\n");
    }
}

static int dan(char *p, size_t cap)
{
    time_t t = time(NULL);
    struct tm *v = localtime(&t);
    snprintf(p, cap, "%s/%04d%02d%02d", arh, v->tm_year + 1900, v->tm_mon + 1, v->tm_mday);
    return mkdir(p, 0777) == 0;
}

static void bon(const char *ime)
{
    char p[8192], fold[8192], odg[160], osnova[16], *t;
    const char *greska;
    int n;
    snprintf(p, sizeof p, "%s/%s", ka, ime);
    if (!(t = uzmi(p)))
        return;
    snprintf(osnova, sizeof osnova, "%.5s", ime);
    {
        char *kopija = strdup(t);
        greska = racun_bon(kopija, &n);
        free(kopija);
    }
    if (greska) {
        /* The description first: the program reads it on the first file it sees created. */
        snprintf(odg, sizeof odg, "%s\n", greska);
        snprintf(p, sizeof p, "%s.OPIS", osnova);
        pisi(iz, p, odg);
        snprintf(p, sizeof p, "%s.ERR", osnova);
        pisi(iz, p, odg);
    } else {
        /* A folder made just now is given a moment, so that a watcher on the archive sees into it. */
        if (dan(fold, sizeof fold))
            sleep(1);
        snprintf(p, sizeof p, "ISECAK%06d.TXT", n);
        pisi(fold, p, t);
    }
    free(t);
}

static void colibri(void)
{
    char p[8192];
    DIR *d = opendir(ka);
    struct dirent *e;
    if (d) {
        while ((e = readdir(d))) {
            const char *s = e->d_name;
            if (strlen(s) == 9 && !strcmp(s + 5, ".BON") && strspn(s, "0123456789") == 5)
                bon(s);
        }
        closedir(d);
    }
    snprintf(p, sizeof p, "%s/ik.sys", kom);
    if (postoji(p)) {
        FILE *f;
        free(uzmi(p));
        snprintf(p, sizeof p, "%s/TRAKA.TXT", data);
        if ((f = fopen(p, "a"))) {
            fprintf(f, "========================================\nOBRISANI SVI ARTIKLI\n");
            fclose(f);
        }
        pisi(arh, "ik.sys", "OBRISANI SVI ARTIKLI\n");
    }
}

static void hcp(void)
{
    char p[8192], odg[160], *t;
    DIR *d = opendir(ka);
    struct dirent *e;
    if (!d)
        return;
    while ((e = readdir(d))) {
        const char *s = e->d_name;
        size_t l = strlen(s);
        if (l < 9 || strcmp(s + l - 4, ".XML"))
            continue;
        snprintf(p, sizeof p, "%s/%s", ka, s);
        if (!strncmp(s, "RAC_", 4) && strspn(s + 4, "0123456789") == l - 8) {
            const char *greska;
            int n;
            if (!(t = uzmi(p)))
                continue;
            greska = racun_xml(t, &n);
            free(t);
            snprintf(p, sizeof p, "%.*s.%s", (int)(l - 4), s, greska ? "ERR" : "OK");
            if (greska)
                snprintf(odg, sizeof odg, "%s\n", greska);
            else
                snprintf(odg, sizeof odg, ",%d", n);
            pisi(iz, p, odg);
        } else if (!strncmp(s, "ART_", 4)) {
            int k = 0;
            if (!(t = uzmi(p)))
                continue;
            for (char *x = t; (x = strstr(x, "<DATA ")); x++)
                k++;
            printf("%s primljen (%d)\n", s, k);
            free(t);
        }
    }
    closedir(d);
}

int main(int argc, char **argv)
{
    char p[8192];
    if (argc < 7) {
        fprintf(stderr, "KasaLink TIPKASE PUTKAKASI PUTIZKASE PUTZAKOMANDE PUTZAARHIVU DATA\n");
        return 2;
    }
    setvbuf(stdout, NULL, _IOLBF, 0);
    snprintf(tip, sizeof tip, "%s", argv[1]);
    putanja(ka, argv[2]);
    putanja(iz, argv[3]);
    putanja(kom, argv[4]);
    putanja(arh, argv[5]);
    putanja(data, argv[6]);
    printf("KasaLink %s: %s %s %s %s, traka %s/TRAKA.TXT\n", tip, ka, iz, kom, arh, data);
    if (!strcmp(tip, "COLIBRI") || !strcmp(tip, "FAVORITE"))
        dan(p, sizeof p);
    for (;;) {
        if (!strcmp(tip, "FP550") || !strcmp(tip, "GP550") || !strcmp(tip, "FP550V7"))
            fp();
        else if (!strcmp(tip, "COLIBRI") || !strcmp(tip, "FAVORITE"))
            colibri();
        else if (!strcmp(tip, "HCPKasa"))
            hcp();
        usleep(200000);
    }
}
