/*
 * Stand-in for pp_optimize.dll, the native cut optimiser the program declares in modCFunctions
 * and calls from modOptimize (C_LINEAR_OPTIMIZER, then C_WINOPT_PATTERN for the result).
 * Only these two entry points are called. Built as libpp_optimize.so, which Mono finds for
 * "pp_optimize.dll" beside the program.
 *
 * It packs the pieces into the stock bars: one bar at a time, each stock length still on hand
 * is filled first-fit by decreasing piece length (one saw kerf between pieces), and the bar that
 * scores best is taken; a remainder of at least MIN_DROP_LENGTH is a usable drop, counted at
 * DROP_VALUE of its length.
 *
 * WINOPT_STK, "\" between fields, CRLF between lines:
 *   "M\N\" then N stock records "LEN\QTY\PRIORITY\KERF\" then "U\"   (or just "U\": no stock)
 *   then U lines "Q\L\": quantity and length of piece size 1..U.
 * Result (C_WINOPT_PATTERN, also written to APP_PATH/winopt.cut), lines split by LF:
 *   "AVGYIELD\USEDLENGTH\\BARS\"
 *   one line per bar: "YIELD\1\STOCKLEN\i1\...\ik\DROP\" (i = piece size numbers)
 *   "END OF RUN\", or "OUT OF STOCK\" when some pieces found no bar.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct { char text[32]; double len; long qty; double kerf; } Stock;
typedef struct { double len; int size; } Piece;

static char *pattern_text;

/* ---- text helpers (no locale: the program always writes "." decimals) ---- */

static double parse_number(const char *s)
{
    double v = 0, scale = 1;
    int neg = 0, exp = 0, eneg = 0;
    while (*s == ' ') s++;
    if (*s == '-' || *s == '+') neg = (*s++ == '-');
    while (*s >= '0' && *s <= '9') v = v * 10 + (*s++ - '0');
    if (*s == '.' || *s == ',') {
        s++;
        while (*s >= '0' && *s <= '9') { scale /= 10; v += (*s++ - '0') * scale; }
    }
    if (*s == 'E' || *s == 'e') {
        s++;
        if (*s == '-' || *s == '+') eneg = (*s++ == '-');
        while (*s >= '0' && *s <= '9') exp = exp * 10 + (*s++ - '0');
        while (exp-- > 0) v = eneg ? v / 10 : v * 10;
    }
    return neg ? -v : v;
}

/* Up to `decimals` places, trailing zeros dropped: 0.851, 12.25, 3. */
static void format_number(char *out, double v, int decimals)
{
    long long scale = 1, whole, frac;
    int i, n;
    char digits[24];
    for (i = 0; i < decimals; i++) scale *= 10;
    if (v < 0) { *out++ = '-'; v = -v; }
    whole = (long long)(v * scale + 0.5);
    frac = whole % scale;
    whole /= scale;
    out += sprintf(out, "%lld", whole);
    if (frac == 0) return;
    for (i = decimals - 1; i >= 0; i--) { digits[i] = (char)('0' + frac % 10); frac /= 10; }
    for (n = decimals; n > 0 && digits[n - 1] == '0'; n--) ;
    *out++ = '.';
    memcpy(out, digits, (size_t)n);
    out[n] = 0;
}

/* Splits a line at "\" into fields (in place). */
static int split_fields(char *line, char **fields, int max)
{
    int n = 0;
    char *p = line;
    while (*p && n < max) {
        char *q = strchr(p, '\\');
        if (!q) break;
        *q = 0;
        fields[n++] = p;
        p = q + 1;
    }
    return n;
}

typedef struct { char *buf; size_t len, cap; } Text;

static void append(Text *t, const char *s)
{
    size_t n = strlen(s);
    if (t->len + n + 1 > t->cap) {
        t->cap = (t->len + n + 1) * 2;
        t->buf = (char *)realloc(t->buf, t->cap);
    }
    memcpy(t->buf + t->len, s, n + 1);
    t->len += n;
}

static int longest_first(const void *a, const void *b)
{
    double d = ((const Piece *)b)->len - ((const Piece *)a)->len;
    return d > 0 ? 1 : d < 0 ? -1 : 0;
}

/* First-fit decreasing into one bar of length len; marks the pieces taken in `take`. */
static int fill_bar(const Piece *pieces, const int *placed, int count, double len, double kerf,
                    int *take, double *used)
{
    int i, n = 0;
    *used = 0;
    for (i = 0; i < count; i++) {
        double need = pieces[i].len + (n > 0 ? kerf : 0);
        take[i] = 0;
        if (placed[i] || pieces[i].len <= 0) continue;
        if (*used + need <= len + 1e-9) { *used += need; take[i] = 1; n++; }
    }
    return n;
}

static void write_cut_file(const char *app_path, const char *text)
{
    char path[4096];
    FILE *f;
    const char *p;
    if (!app_path || !*app_path) return;
    snprintf(path, sizeof path, "%s/winopt.cut", app_path);
    f = fopen(path, "wb");
    if (!f) return;
    for (p = text; *p; p++) {
        if (*p == '\n') fputc('\r', f);
        fputc(*p, f);
    }
    fputs("\r\n", f);
    fclose(f);
}

int C_LINEAR_OPTIMIZER(const char *APP_PATH, unsigned char OPT_VERSION, double MIN_DROP_LENGTH,
                       double DROP_VALUE, int LOG_WINNING_LOGIC, const char *SETTING_INI,
                       const char *WINOPT_STK, int STOCK_SORT_DISABLE)
{
    char *input, *line, *next, *fields[4096];
    int nf, nstock = 0, nsizes = 0, npieces = 0, line_no = 0, i, s, bars = 0, unplaced = 0;
    Stock *stock = NULL;
    Piece *pieces = NULL;
    int *placed, *take, *best_take;
    double total_yield = 0, total_used = 0;
    Text out = { NULL, 0, 0 }, body = { NULL, 0, 0 };
    char num[64], head[256];

    (void)OPT_VERSION; (void)LOG_WINNING_LOGIC; (void)SETTING_INI; (void)STOCK_SORT_DISABLE;

    {
        const char *stk = WINOPT_STK ? WINOPT_STK : "";
        input = (char *)malloc(strlen(stk) + 1);
        strcpy(input, stk);
    }
    for (line = input; line && *line; line = next) {
        next = strchr(line, '\n');
        if (next) *next++ = 0;
        if (*line && line[strlen(line) - 1] == '\r') line[strlen(line) - 1] = 0;
        if (!*line) continue;
        nf = split_fields(line, fields, 4096);
        if (line_no++ == 0) {
            /* "M\N\" + N records + "U\", or "U\" alone when there is no stock */
            if (nf >= 3) {
                int n = (int)parse_number(fields[1]);
                stock = (Stock *)calloc((size_t)(n > 0 ? n : 1), sizeof(Stock));
                for (i = 0; i < n && 2 + 4 * i + 3 < nf; i++) {
                    Stock *st = &stock[nstock];
                    snprintf(st->text, sizeof st->text, "%s", fields[2 + 4 * i]);
                    st->len = parse_number(fields[2 + 4 * i]);
                    st->qty = (long)parse_number(fields[3 + 4 * i]);
                    st->kerf = parse_number(fields[5 + 4 * i]);
                    if (st->len > 0 && st->qty > 0) nstock++;
                }
            }
            continue;
        }
        /* "Q\L\": size number is the line's place among the piece lines */
        if (nf >= 2) {
            long q = (long)parse_number(fields[0]);
            double len = parse_number(fields[1]);
            nsizes++;
            if (q > 0) {
                pieces = (Piece *)realloc(pieces, (size_t)(npieces + q) * sizeof(Piece));
                for (i = 0; i < q; i++) { pieces[npieces].len = len; pieces[npieces].size = nsizes; npieces++; }
            }
        }
    }
    free(input);

    if (npieces > 1) qsort(pieces, (size_t)npieces, sizeof(Piece), longest_first);
    placed = (int *)calloc((size_t)npieces + 1, sizeof(int));
    take = (int *)calloc((size_t)npieces + 1, sizeof(int));
    best_take = (int *)calloc((size_t)npieces + 1, sizeof(int));

    for (;;) {
        int best = -1, remaining = 0;
        double best_score = -1, best_used = 0;
        for (i = 0; i < npieces; i++) if (!placed[i]) remaining++;
        if (remaining == 0) break;
        for (s = 0; s < nstock; s++) {
            double used, drop, score;
            int count;
            if (stock[s].qty <= 0) continue;
            count = fill_bar(pieces, placed, npieces, stock[s].len, stock[s].kerf, take, &used);
            if (count == 0) continue;
            drop = stock[s].len - used;
            score = (used + (drop >= MIN_DROP_LENGTH ? DROP_VALUE * drop : 0)) / stock[s].len;
            /* a better score wins; on a tie the shorter bar */
            if (score > best_score + 1e-9 ||
                (score > best_score - 1e-9 && best >= 0 && stock[s].len < stock[best].len)) {
                best = s; best_score = score; best_used = used;
                memcpy(best_take, take, (size_t)npieces * sizeof(int));
            }
        }
        if (best < 0) { unplaced = remaining; break; }

        stock[best].qty--;
        bars++;
        total_used += best_used;
        total_yield += best_used / stock[best].len;
        format_number(num, best_used / stock[best].len, 3);
        append(&body, "\n");
        append(&body, num);
        append(&body, "\\1\\");
        append(&body, stock[best].text);
        append(&body, "\\");
        for (i = 0; i < npieces; i++) {
            if (!best_take[i]) continue;
            placed[i] = 1;
            sprintf(num, "%d\\", pieces[i].size);
            append(&body, num);
        }
        format_number(num, stock[best].len - best_used, 4);
        append(&body, num);
        append(&body, "\\");
    }

    format_number(num, bars ? total_yield / bars : 0, 3);
    snprintf(head, sizeof head, "%s\\", num);
    append(&out, head);
    format_number(num, total_used, 4);
    snprintf(head, sizeof head, "%s\\\\%d\\", num, bars);
    append(&out, head);
    if (body.buf) append(&out, body.buf);
    append(&out, unplaced ? "\nOUT OF STOCK\\" : "\nEND OF RUN\\");

    free(pattern_text);
    pattern_text = out.buf;
    free(body.buf);
    free(placed); free(take); free(best_take); free(pieces); free(stock);

    write_cut_file(APP_PATH, pattern_text);
    return bars;
}

const char *C_WINOPT_PATTERN(void)
{
    return pattern_text ? pattern_text : "";
}
