/*
 * readwave: stand-in for the Windows DLL readwave.dll that microSHAKE/3D's input window
 * (InputDataOp01Op03.vb) calls to read an input wave for its chart. The DLL itself can't be had;
 * this native library exports READWAVE with the same arguments and reads the wave file as the
 * solver does:
 *   skip nskip header lines, then read nv numbers laid out by the Fortran format fmt, e.g.
 *   "(8F10.4)" = 8 fields of 10 columns a line (the format starts over on each new line), and
 *   scale them to peak xmax when xmax is given (nonzero), else multiply them by xf.
 * Returns 0 on success, 1 when the file can't be opened, 2 when the file ends before nv values,
 * 3 when fmt can't be read, 4 when a field is not a number.
 */
#include <ctype.h>
#include <math.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAXITEM 64
#define MAXLINE 4096

/* One edit descriptor of the format: skip (nX) or a numeric field (Fw.d, Ew.d, Dw.d, Gw.d, Iw). */
typedef struct { int skip; int width; int decimals; } Item;

/* Expands "(8F10.4)" or "(2X,4E12.5)" into items; returns the count, 0 when unreadable. */
static int parse_format(const char *fmt, Item *items)
{
    int n = 0;
    const char *p = fmt;
    while (*p) {
        int rep = 1, w, d = 0;
        char c;
        while (*p == ' ' || *p == '(' || *p == ')' || *p == ',') p++;
        if (!*p) break;
        if (isdigit((unsigned char)*p)) rep = (int)strtol(p, (char **)&p, 10);
        c = (char)toupper((unsigned char)*p++);
        if (c == 'X') {
            if (n >= MAXITEM) return 0;
            items[n].skip = rep; items[n].width = 0; n++;
            continue;
        }
        if (!strchr("FEDGI", c) || !isdigit((unsigned char)*p)) return 0;
        w = (int)strtol(p, (char **)&p, 10);
        if (*p == '.') d = (int)strtol(p + 1, (char **)&p, 10);
        while (rep-- > 0) {
            if (n >= MAXITEM) return 0;
            items[n].skip = 0; items[n].width = w; items[n].decimals = d; n++;
        }
    }
    return n;
}

/* Reads one field as Fortran does: blanks count as nothing, an all-blank field is 0, and a field
 * without a decimal point has its last d digits as fraction. Returns 0 when it is not a number. */
static int read_field(const char *s, int w, int d, double *value)
{
    char buf[128], *end;
    int k, n = 0, has_point = 0, has_exp = 0;
    for (k = 0; k < w && s[k] && s[k] != '\n' && s[k] != '\r'; k++) {
        if (s[k] == ' ') continue;
        if (n >= (int)sizeof(buf) - 1) return 0;
        if (s[k] == '.') has_point = 1;
        if (strchr("EeDd", s[k])) { has_exp = 1; buf[n++] = 'E'; continue; }
        buf[n++] = s[k];
    }
    buf[n] = '\0';
    if (n == 0) { *value = 0.0; return 1; }
    *value = strtod(buf, &end);
    if (*end != '\0') return 0;
    if (!has_point && !has_exp) *value /= pow(10.0, d);
    return 1;
}

int READWAVE(char *fname, int *nv, float *xf, float *xmax, int *nskip, char *fmt, float *wave)
{
    Item items[MAXITEM];
    char line[MAXLINE], path[MAXLINE];
    int nitem = parse_format(fmt, items), count = 0, i;
    FILE *fp;
    double peak = 0.0, factor;

    /* Windows paths: the separator of the DLL's platform is the backslash. */
    snprintf(path, sizeof path, "%s", fname);
    for (i = 0; path[i]; i++) if (path[i] == '\\') path[i] = '/';
    fp = fopen(path, "r");
    if (fp == NULL) return 1;
    if (nitem == 0) { fclose(fp); return 3; }
    for (i = 0; i < *nskip; i++) {
        if (fgets(line, sizeof line, fp) == NULL) { fclose(fp); return 2; }
        while (strchr(line, '\n') == NULL && fgets(line, sizeof line, fp) != NULL) ;
    }
    while (count < *nv) {
        int col = 0, len;
        if (fgets(line, sizeof line, fp) == NULL) { fclose(fp); return 2; }
        len = (int)strlen(line);
        for (i = 0; i < nitem && count < *nv; i++) {
            double v;
            if (items[i].width == 0) { col += items[i].skip; continue; }
            /* Columns past the line's end read as blanks, as Fortran pads a short record. */
            if (col >= len) v = 0.0;
            else if (!read_field(line + col, items[i].width, items[i].decimals, &v)) { fclose(fp); return 4; }
            col += items[i].width;
            wave[count++] = (float)v;
        }
    }
    fclose(fp);

    for (i = 0; i < *nv; i++) if (fabs(wave[i]) > peak) peak = fabs(wave[i]);
    factor = (*xmax != 0.0f && peak > 0.0) ? *xmax / peak : *xf;
    for (i = 0; i < *nv; i++) wave[i] = (float)(wave[i] * factor);
    return 0;
}
