/*
 * Stand-in for the closed Windows programming module VPOSPROG.DLL (a register's programming
 * driver). Built with gcc as libVPOSPROG.DLL.so, which Mono loads for DllImport("VPOSPROG.DLL").
 * It reads register dumps in a plain-text format of its own (see README.md beside this file):
 * tables with planes, records and typed fields, and forms. Without a dump loaded it answers
 * from its own data file VPOSPROG.DAT (same format) found beside the library.
 * Only the entry points VposJournal's VPP_Functions declares are here. Strings are UTF-8.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>

typedef struct { int type; char *val; } Field;
typedef struct { int nf; Field *f; } Rec;
typedef struct { int no, nrec; Rec *recs; } Plane;
typedef struct { int no, maxrecs, nplanes; char *name[2]; Plane *planes; } Table;
typedef struct { int type, len; char *cap; } Col;
typedef struct { int progid, ncols, nrows; char *name; Col *cols; char ***rows; } Form;
typedef struct { char *version; int ntables, nforms; Table *tables; Form *forms; } Dump;

static Dump dump, ref;
static int initialized, dump_loaded, ref_loaded;
static Table *cur;
static struct { Form *f; int cursor; } inst[32];

#define GROW(p, n) (p = realloc(p, sizeof(*(p)) * ((n) + 1)), memset(&(p)[n], 0, sizeof(*(p))), &(p)[(n)++])

static void free_dump(Dump *d)
{
    for (int t = 0; t < d->ntables; t++) {
        Table *tb = &d->tables[t];
        for (int p = 0; p < tb->nplanes; p++) {
            for (int r = 0; r < tb->planes[p].nrec; r++) {
                for (int f = 0; f < tb->planes[p].recs[r].nf; f++) free(tb->planes[p].recs[r].f[f].val);
                free(tb->planes[p].recs[r].f);
            }
            free(tb->planes[p].recs);
        }
        free(tb->planes); free(tb->name[0]); free(tb->name[1]);
    }
    for (int i = 0; i < d->nforms; i++) {
        Form *fm = &d->forms[i];
        for (int c = 0; c < fm->ncols; c++) free(fm->cols[c].cap);
        for (int r = 0; r < fm->nrows; r++) {
            for (int c = 0; c < fm->ncols; c++) free(fm->rows[r][c]);
            free(fm->rows[r]);
        }
        free(fm->cols); free(fm->rows); free(fm->name);
    }
    free(d->tables); free(d->forms); free(d->version);
    memset(d, 0, sizeof(*d));
}

/* Splits s at unescaped '|' and undoes the escapes \| \\ \n \t \xHH. Returns the part count. */
static int split(const char *s, char ***out)
{
    int n = 0;
    char **parts = NULL, *buf = malloc(strlen(s) + 1), *o = buf;
    for (;; s++) {
        if (*s == '\\' && s[1]) {
            s++;
            if (*s == 'n') *o++ = '\n';
            else if (*s == 't') *o++ = '\t';
            else if (*s == 'x' && isxdigit((unsigned char)s[1]) && isxdigit((unsigned char)s[2])) {
                char hex[3] = { s[1], s[2], 0 };
                *o++ = (char)strtol(hex, NULL, 16);
                s += 2;
            } else *o++ = *s;
        } else if (*s == '|' || *s == 0) {
            *o = 0;
            *GROW(parts, n) = strdup(buf);
            o = buf;
            if (*s == 0) break;
        } else *o++ = *s;
    }
    free(buf);
    *out = parts;
    return n;
}

/* Reads a dump file into d. Returns 0, or 2 (cannot open), 3 (not a dump), 4 (syntax error). */
static int parse(const char *path, Dump *d)
{
    FILE *fp = fopen(path, "r");
    if (!fp) return 2;
    char *line = NULL;
    size_t cap = 0;
    int lineno = 0, res = 0, magic = 0;
    Table *tb = NULL;
    Plane *pl = NULL;
    Form *fm = NULL;
    while (getline(&line, &cap, fp) >= 0) {
        lineno++;
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] == 0 || line[0] == '#') continue;
        char *arg = strchr(line, ' ');
        if (arg) *arg++ = 0; else arg = "";
        if (!magic) {
            if (strcmp(line, "VPOSDUMP") != 0) { res = 3; break; }
            magic = 1;
        } else if (!strcmp(line, "VERSION")) {
            free(d->version);
            d->version = strdup(arg);
        } else if (!strcmp(line, "TABLE")) {
            int no, maxrecs, pos = 0;
            if (sscanf(arg, "%d %d %n", &no, &maxrecs, &pos) < 2 || !pos) { res = 4; break; }
            tb = GROW(d->tables, d->ntables);
            tb->no = no; tb->maxrecs = maxrecs;
            char **names;
            int nn = split(arg + pos, &names);
            tb->name[0] = names[0];
            tb->name[1] = nn > 1 ? names[1] : strdup(names[0]);
            for (int i = 2; i < nn; i++) free(names[i]);
            free(names);
            pl = NULL; fm = NULL;
        } else if (!strcmp(line, "PLANE") && tb) {
            pl = GROW(tb->planes, tb->nplanes);
            pl->no = atoi(arg);
        } else if (!strcmp(line, "REC") && pl) {
            Rec *r = GROW(pl->recs, pl->nrec);
            char **parts;
            int np = split(arg, &parts);
            for (int i = 0; i < np; i++) {
                Field *f = GROW(r->f, r->nf);
                if (parts[i][0] && parts[i][1] == ':') {
                    f->type = (unsigned char)parts[i][0];
                    f->val = strdup(parts[i] + 2);
                    free(parts[i]);
                } else { f->type = 'T'; f->val = parts[i]; }
            }
            free(parts);
        } else if (!strcmp(line, "FORM")) {
            int progid, pos = 0;
            if (sscanf(arg, "%d %n", &progid, &pos) < 1) { res = 4; break; }
            fm = GROW(d->forms, d->nforms);
            fm->progid = progid;
            fm->name = strdup(arg + pos);
            tb = NULL; pl = NULL;
        } else if (!strcmp(line, "COL") && fm && !fm->nrows) {
            int type, len, pos = 0;
            if (sscanf(arg, "%d %d %n", &type, &len, &pos) < 2) { res = 4; break; }
            Col *c = GROW(fm->cols, fm->ncols);
            c->type = type; c->len = len; c->cap = strdup(arg + pos);
        } else if (!strcmp(line, "ROW") && fm) {
            char **parts;
            int np = split(arg, &parts);
            char ***row = GROW(fm->rows, fm->nrows);
            *row = calloc(fm->ncols ? fm->ncols : 1, sizeof(char *));
            for (int i = 0; i < np; i++) {
                if (i < fm->ncols) (*row)[i] = parts[i]; else free(parts[i]);
            }
            for (int i = np; i < fm->ncols; i++) (*row)[i] = strdup("");
            free(parts);
        } else { res = 4; break; }
    }
    if (!res && !magic) res = 3;
    if (res == 4) fprintf(stderr, "VPOSPROG stand-in: %s line %d: syntax error\n", path, lineno);
    free(line);
    fclose(fp);
    if (res) free_dump(d);
    return res;
}

static int load_ref(void)
{
    Dl_info info;
    char path[4096];
    if (ref_loaded) return 1;
    if (!dladdr((void *)load_ref, &info) || !info.dli_fname) return 0;
    snprintf(path, sizeof path, "%s", info.dli_fname);
    char *slash = strrchr(path, '/');
    snprintf(slash ? slash + 1 : path, sizeof path - (slash ? slash + 1 - path : 0), "VPOSPROG.DAT");
    if (parse(path, &ref)) fprintf(stderr, "VPOSPROG stand-in: cannot read data file %s\n", path);
    else ref_loaded = 1;
    return ref_loaded;
}

/* Copies s into buf (len bytes with the terminator) without cutting a UTF-8 sequence. */
static int put(char *buf, int len, const char *s)
{
    if (!buf || len < 1) return 0;
    int n = (int)strlen(s);
    if (n > len - 1) {
        n = len - 1;
        while (n > 0 && ((unsigned char)s[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, s, n);
    buf[n] = 0;
    return n;
}

static void set(int *p, int v) { if (p) *p = v; }

static Table *find_table(int no)
{
    for (int i = 0; i < dump.ntables; i++) if (dump.tables[i].no == no) return &dump.tables[i];
    for (int i = 0; i < ref.ntables; i++) if (ref.tables[i].no == no) return &ref.tables[i];
    return NULL;
}

static Form *find_form(int progid)
{
    for (int i = 0; i < dump.nforms; i++) if (dump.forms[i].progid == progid) return &dump.forms[i];
    for (int i = 0; i < ref.nforms; i++) if (ref.forms[i].progid == progid) return &ref.forms[i];
    return NULL;
}

static Plane *find_plane(int no)
{
    if (cur) for (int i = 0; i < cur->nplanes; i++) if (cur->planes[i].no == no) return &cur->planes[i];
    return NULL;
}

/* The seek key of a record is its position in the plane (1-based) as text. */
static Rec *find_rec(int plane, const char *seek)
{
    Plane *pl = find_plane(plane);
    int pos = seek ? atoi(seek) : 0;
    return pl && pos >= 1 && pos <= pl->nrec ? &pl->recs[pos - 1] : NULL;
}

static int field_count(Table *tb)
{
    int max = 0;
    for (int p = 0; tb && p < tb->nplanes; p++)
        for (int r = 0; r < tb->planes[p].nrec; r++)
            if (tb->planes[p].recs[r].nf > max) max = tb->planes[p].recs[r].nf;
    return max;
}

/* Fails (1) when the module's own data file cannot be read. */
int ProgModuleInit(int Size, int HwType, int LangId)
{
    (void)Size; (void)HwType; (void)LangId;
    free_dump(&dump);
    dump_loaded = 0;
    cur = NULL;
    initialized = load_ref();
    return initialized ? 0 : 1;
}

int MemLoadFromFileResult(const char *FileName)
{
    if (!initialized) return 1;
    free_dump(&dump);
    cur = NULL;
    dump_loaded = 0;
    int res = FileName ? parse(FileName, &dump) : 2;
    if (!res) {
        dump_loaded = 1;
        fprintf(stderr, "VPOSPROG stand-in: loaded %s (version %s, %d tables, %d forms)\n",
                FileName, dump.version ? dump.version : "?", dump.ntables, dump.nforms);
    }
    return res;
}

int ProgModuleReInit(int BreakIfRadonFail)
{
    (void)BreakIfRadonFail;
    return dump_loaded ? 0 : 5;
}

int GetDrvVersionStr(char *Buffer, int BufferLen)
{
    load_ref();
    return put(Buffer, BufferLen, ref.version ? ref.version : "");
}

int TableEnter(int TableNo)
{
    cur = find_table(TableNo);
    return cur != NULL;
}

int TableExit(void)
{
    cur = NULL;
    return 1;
}

/* FindMode 0 seeks the record of the key, 1 the record after it (an empty key gives the first). */
int TableFindRecResult(int PlaneNo, char *SeekKey, int SeekLen, int FindMode)
{
    Plane *pl = find_plane(PlaneNo);
    int pos = SeekKey ? atoi(SeekKey) : 0;
    if (FindMode == 1) pos++;
    if (!pl || pos < 1 || pos > pl->nrec) return 0;
    char key[16];
    snprintf(key, sizeof key, "%d", pos);
    put(SeekKey, SeekLen, key);
    return 1;
}

int TableGetPlaneProperties(int PlaneNo, int *UsedRecs)
{
    Plane *pl = find_plane(PlaneNo);
    set(UsedRecs, pl ? pl->nrec : 0);
    return pl != NULL;
}

int TableGetRecordProperties(int PlaneNo, const char *SeekKey, int *MaxFlds)
{
    Rec *r = find_rec(PlaneNo, SeekKey);
    set(MaxFlds, r ? field_count(cur) : 0);
    return r != NULL;
}

int TableGetProperties2(int *RecLen, int *MaxRecs, int *Offset, int *SeekLen, int *Type2,
                        int *MaxFlds, int *TotalLen, int *Key)
{
    int reclen = 0, total = 0, digits = 1;
    for (int p = 0; cur && p < cur->nplanes; p++)
        for (int r = 0; r < cur->planes[p].nrec; r++) {
            int len = 0;
            for (int f = 0; f < cur->planes[p].recs[r].nf; f++) len += strlen(cur->planes[p].recs[r].f[f].val);
            if (len > reclen) reclen = len;
            total += len;
        }
    for (int m = cur ? cur->maxrecs : 0; m >= 10; m /= 10) digits++;
    set(RecLen, reclen); set(MaxRecs, cur ? cur->maxrecs : 0); set(Offset, 0); set(SeekLen, digits);
    set(Type2, cur ? cur->nplanes : 0); set(MaxFlds, field_count(cur)); set(TotalLen, total); set(Key, 0);
    return cur != NULL;
}

int TableGetFieldProperties(int PlaneNo, const char *SeekKey, int FieldNo, int *FldNum, int *FldType, int *Key)
{
    Rec *r = find_rec(PlaneNo, SeekKey);
    int ok = r && FieldNo >= 1 && FieldNo <= field_count(cur);
    set(FldNum, ok ? FieldNo : 0);
    set(FldType, !ok ? 0 : FieldNo <= r->nf ? r->f[FieldNo - 1].type : 'T');
    set(Key, 0);
    return ok;
}

/* Renders a field: type 72 (H) is stored YYYYMMDDhhmmss, type 68 (D) as hex digits. */
static int get_data(int PlaneNo, const char *SeekKey, int FieldNo, char *Buffer, int BufferLen, int *DataLen, int uni)
{
    Rec *r = find_rec(PlaneNo, SeekKey);
    if (!r || FieldNo < 1 || FieldNo > field_count(cur)) { set(DataLen, 0); put(Buffer, BufferLen, ""); return 0; }
    Field *f = FieldNo <= r->nf ? &r->f[FieldNo - 1] : NULL;
    const char *v = f ? f->val : "";
    char out[1024];
    int y, mo, d, h, mi, s;
    if (f && f->type == 72 && strlen(v) == 14 && sscanf(v, "%4d%2d%2d%2d%2d%2d", &y, &mo, &d, &h, &mi, &s) == 6) {
        if (uni) snprintf(out, sizeof out, "%04d-%02d-%02d/%02d:%02d:%02d", y, mo, d, h, mi, s);
        else snprintf(out, sizeof out, "%02d.%02d.%04d/%02d:%02d:%02d", d, mo, y, h, mi, s);
        v = out;
    } else if (f && f->type == 68 && strspn(v, "0123456789abcdefABCDEF") == strlen(v) && strlen(v) * 4 < sizeof out) {
        char *o = out;
        for (const char *c = v; *c; c++) {
            int n = isdigit((unsigned char)*c) ? *c - '0' : tolower((unsigned char)*c) - 'a' + 10;
            for (int b = 3; b >= 0; b--) *o++ = (n >> b) & 1 ? '1' : '0';
        }
        *o = 0;
        v = out;
    }
    set(DataLen, put(Buffer, BufferLen, v));
    return 1;
}

int TableGetData2(int PlaneNo, const char *SeekKey, int FieldNo, char *Buffer, int BufferLen, int *DataLen)
{
    return get_data(PlaneNo, SeekKey, FieldNo, Buffer, BufferLen, DataLen, 0);
}

int TableGetUniformatData2(int PlaneNo, const char *SeekKey, int FieldNo, char *Buffer, int BufferLen, int *DataLen)
{
    return get_data(PlaneNo, SeekKey, FieldNo, Buffer, BufferLen, DataLen, 1);
}

/* LangId 1 gives the German name, any other the English one. Returns the bytes written with the
 * terminator, 0 for an unknown table. */
int GetTableInfoName(int TableNo, int LangId, char *Buffer, int BufferLen)
{
    Table *tb = find_table(TableNo);
    if (!tb) { put(Buffer, BufferLen, ""); return 0; }
    return put(Buffer, BufferLen, tb->name[LangId == 1 ? 0 : 1]) + 1;
}

int GetProgIdCount(void)
{
    int max = 0;
    for (int i = 0; i < dump.nforms; i++) if (dump.forms[i].progid > max) max = dump.forms[i].progid;
    for (int i = 0; i < ref.nforms; i++) if (ref.forms[i].progid > max) max = ref.forms[i].progid;
    return max;
}

/* Returns a form id (1 and up), or 0 when the module has no such form. */
int FormCreate(int ProgId, int PlaneNo, int FormType, int CreateMode)
{
    (void)PlaneNo; (void)FormType; (void)CreateMode;
    Form *f = find_form(ProgId);
    if (!f) return 0;
    for (int i = 1; i < 32; i++)
        if (!inst[i].f) { inst[i].f = f; inst[i].cursor = 0; return i; }
    return 0;
}

static Form *form_of(int FormId) { return FormId > 0 && FormId < 32 ? inst[FormId].f : NULL; }

int FormDestroy(int FormId)
{
    if (!form_of(FormId)) return 0;
    inst[FormId].f = NULL;
    return 1;
}

/* UsedRecs is the number of fields of the form, MaxRecs its number of records. */
int FormGetProperties(int FormId, int *UsedRecs, int *MaxRecs, int *MaxFlds, int *DataBuffLen,
                      int *IniKeyLen, char *Buffer, int BufferLen)
{
    Form *f = form_of(FormId);
    int len = 0;
    for (int c = 0; f && c < f->ncols; c++) len += f->cols[c].len;
    set(UsedRecs, f ? f->ncols : 0); set(MaxRecs, f ? f->nrows : 0); set(MaxFlds, f ? f->ncols : 0);
    set(DataBuffLen, len); set(IniKeyLen, 0);
    put(Buffer, BufferLen, f ? f->name : "");
    return f != NULL;
}

int FormGetFieldProperties(int FormId, int FieldNo, int *NoOfCols, int *IniKeyLen, int *DataType,
                           int *DataLen, int *MinValue, int *MaxValue, char *Buffer, int BufferLen)
{
    Form *f = form_of(FormId);
    Col *c = f && FieldNo >= 1 && FieldNo <= f->ncols ? &f->cols[FieldNo - 1] : NULL;
    set(NoOfCols, c ? 1 : 0); set(IniKeyLen, 0); set(DataType, c ? c->type : 0);
    set(DataLen, c ? c->len : 0); set(MinValue, 0); set(MaxValue, c ? c->len : 0);
    put(Buffer, BufferLen, c ? c->cap : "");
    return c != NULL;
}

/* The form keeps its own record cursor: each call moves it to the next record. The seek key is
 * left as it is. */
int FormFindRecResult(int FormId, char *SeekKey, int MaxFlds, int Layer)
{
    (void)SeekKey; (void)MaxFlds; (void)Layer;
    Form *f = form_of(FormId);
    if (!f || inst[FormId].cursor >= f->nrows) return 0;
    inst[FormId].cursor++;
    return 1;
}

/* Reads a field of the record under the cursor (the first record before any find). */
int FormGetDataResult(int FormId, const char *SeekKey, int FieldNo, char *Buffer, int BufferLen,
                      char *Buffer2, int BufferLen2)
{
    (void)SeekKey;
    Form *f = form_of(FormId);
    int row = f ? (inst[FormId].cursor ? inst[FormId].cursor : 1) - 1 : 0;
    int ok = f && row < f->nrows && FieldNo >= 1 && FieldNo <= f->ncols;
    put(Buffer, BufferLen, ok ? f->rows[row][FieldNo - 1] : "");
    put(Buffer2, BufferLen2, ok ? f->cols[FieldNo - 1].cap : "");
    return ok;
}
