/* Stand-in for xtapi.dll: database, records, lists, login and the project timer, kept in an
 * SQLite file (XTAPI_DB, default xtapi.sqlite). Each record is stored whole as a blob under its
 * GUID; the dialogs are in dialogs.c. Only the functions that the two sample programs call are
 * exported. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <libgen.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>
#include <sqlite3.h>
#include "xtapi.h"

#define SCHEMA_VERSION 1
#define XTC_REVISION 7

static sqlite3 *db;
static char db_file[4096];
char current_user[GUID_LENGTH];

static const char SCHEMA[] =
    "CREATE TABLE clients (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE contacts (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE projects (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE users (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE times (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE tasks (guid TEXT PRIMARY KEY, rec BLOB);"
    "CREATE TABLE assignments (user_nr TEXT, project_nr TEXT, PRIMARY KEY (user_nr, project_nr));"
    "CREATE TABLE timers (user_nr TEXT PRIMARY KEY, project_nr TEXT, started INTEGER, paused INTEGER);";

/* ---- helpers ---- */

int connected(void) { return db != NULL; }

int empty(const char *s) { return s == NULL || *s == '\0'; }

void put(char *dst, size_t size, const char *src) { snprintf(dst, size, "%s", src ? src : ""); }

static void from_time_t(time_t t, SYSTEMTIME *st)
{
    struct tm tm;
    localtime_r(&t, &tm);
    memset(st, 0, sizeof *st);
    st->wYear = tm.tm_year + 1900;
    st->wMonth = tm.tm_mon + 1;
    st->wDayOfWeek = tm.tm_wday;
    st->wDay = tm.tm_mday;
    st->wHour = tm.tm_hour;
    st->wMinute = tm.tm_min;
    st->wSecond = tm.tm_sec;
}

static time_t to_time_t(SYSTEMTIME st)
{
    struct tm tm = { .tm_year = st.wYear - 1900, .tm_mon = st.wMonth - 1, .tm_mday = st.wDay,
                     .tm_hour = st.wHour, .tm_min = st.wMinute, .tm_sec = st.wSecond, .tm_isdst = -1 };
    return mktime(&tm);
}

void now(SYSTEMTIME *st) { from_time_t(time(NULL), st); }

long minutes_between(SYSTEMTIME from, SYSTEMTIME till)
{
    return (long)(difftime(to_time_t(till), to_time_t(from)) / 60);
}

/* "YYYY-MM-DD HH:MM" to SYSTEMTIME; 0 when the text doesn't parse. */
int parse_time(const char *text, SYSTEMTIME *st)
{
    unsigned short y, mo, d, h, mi;
    int end = 0;
    if (text == NULL || sscanf(text, "%4hu-%2hu-%2hu %2hu:%2hu%n", &y, &mo, &d, &h, &mi, &end) != 5
        || text[end] != '\0' || mo < 1 || mo > 12 || d < 1 || d > 31 || h > 23 || mi > 59)
        return 0;
    memset(st, 0, sizeof *st);
    st->wYear = y; st->wMonth = mo; st->wDay = d; st->wHour = h; st->wMinute = mi;
    from_time_t(to_time_t(*st), st);
    return 1;
}

static void format_time(char *out, size_t size, SYSTEMTIME st)
{
    if (st.wYear == 0) *out = '\0';
    else snprintf(out, size, "%04u-%02u-%02u %02u:%02u", st.wYear, st.wMonth, st.wDay, st.wHour, st.wMinute);
}

/* Sortable key of a SYSTEMTIME; 0 for a zero one. */
static long long time_key(SYSTEMTIME st)
{
    return ((((st.wYear * 13LL + st.wMonth) * 32 + st.wDay) * 24 + st.wHour) * 60 + st.wMinute) * 60 + st.wSecond;
}

static int in_range(SYSTEMTIME t, SYSTEMTIME from, SYSTEMTIME till)
{
    return (from.wYear == 0 || time_key(t) >= time_key(from)) && (till.wYear == 0 || time_key(t) <= time_key(till));
}

static int matches(const char *filter, const char *value) { return empty(filter) || strcmp(filter, value) == 0; }

static void new_guid(char *out)
{
    unsigned char b[16];
    FILE *f = fopen("/dev/urandom", "rb");
    if (f == NULL || fread(b, 1, sizeof b, f) != sizeof b)
        for (int i = 0; i < 16; i++) b[i] = rand();
    if (f) fclose(f);
    snprintf(out, GUID_LENGTH, "{%02X%02X%02X%02X-%02X%02X-%02X%02X-%02X%02X-%02X%02X%02X%02X%02X%02X}",
             b[0], b[1], b[2], b[3], b[4], b[5], b[6], b[7], b[8], b[9], b[10], b[11], b[12], b[13], b[14], b[15]);
}

typedef struct { char *s; size_t len, cap; } text;

static void append(text *t, const char *fmt, ...)
{
    va_list ap, ap2;
    va_start(ap, fmt);
    va_copy(ap2, ap);
    int n = vsnprintf(NULL, 0, fmt, ap);
    va_end(ap);
    if (t->len + n + 1 > t->cap) {
        t->cap = (t->len + n + 1) * 2;
        t->s = realloc(t->s, t->cap);
    }
    vsnprintf(t->s + t->len, n + 1, fmt, ap2);
    va_end(ap2);
    t->len += n;
}

/* A list line: CR LF before every line but the first. */
static void line(text *t, int *count, const char *fmt, ...)
{
    va_list ap;
    char *s;
    va_start(ap, fmt);
    if (vasprintf(&s, fmt, ap) < 0) s = NULL;
    va_end(ap);
    append(t, "%s%s", *count ? "\r\n" : "", s ? s : "");
    free(s);
    (*count)++;
}

/* The caller releases the list: XTFreeString, or the marshaller for a StringBuilder. An empty list hands back no text. */
static int hand_over(text *t, char **out, int count)
{
    *out = t->s;
    return count;
}

/* ---- storage: every record whole under its GUID, which is its first field ---- */

static sqlite3_stmt *prepare(const char *fmt, const char *table)
{
    char sql[256];
    sqlite3_stmt *st = NULL;
    snprintf(sql, sizeof sql, fmt, table);
    sqlite3_prepare_v2(db, sql, -1, &st, NULL);
    return st;
}

int rec_get(const char *table, const char *guid, void *rec, int size)
{
    int found = 0;
    if (!connected() || empty(guid)) return 0;
    sqlite3_stmt *st = prepare("SELECT rec FROM %s WHERE guid = ?", table);
    sqlite3_bind_text(st, 1, guid, -1, SQLITE_STATIC);
    if (sqlite3_step(st) == SQLITE_ROW) {
        int n = sqlite3_column_bytes(st, 0);
        memset(rec, 0, size);
        memcpy(rec, sqlite3_column_blob(st, 0), n < size ? n : size);
        found = 1;
    }
    sqlite3_finalize(st);
    return found;
}

static int rec_put(const char *table, const void *rec, int size)
{
    sqlite3_stmt *st = prepare("INSERT INTO %s (guid, rec) VALUES (?, ?) "
                               "ON CONFLICT (guid) DO UPDATE SET rec = excluded.rec", table);
    sqlite3_bind_text(st, 1, (const char *)rec, -1, SQLITE_STATIC);
    sqlite3_bind_blob(st, 2, rec, size, SQLITE_STATIC);
    int ok = sqlite3_step(st) == SQLITE_DONE;
    sqlite3_finalize(st);
    return ok;
}

void *rec_all(const char *table, int size, int *count)
{
    char *all = NULL;
    *count = 0;
    if (!connected()) return NULL;
    sqlite3_stmt *st = prepare("SELECT rec FROM %s ORDER BY rowid", table);
    while (sqlite3_step(st) == SQLITE_ROW) {
        int n = sqlite3_column_bytes(st, 0);
        all = realloc(all, (size_t)(*count + 1) * size);
        memset(all + (size_t)*count * size, 0, size);
        memcpy(all + (size_t)*count * size, sqlite3_column_blob(st, 0), n < size ? n : size);
        (*count)++;
    }
    sqlite3_finalize(st);
    return all;
}

static int rec_delete(const char *table, const char *guid)
{
    if (!connected() || empty(guid)) return 0;
    sqlite3_stmt *st = prepare("DELETE FROM %s WHERE guid = ?", table);
    sqlite3_bind_text(st, 1, guid, -1, SQLITE_STATIC);
    sqlite3_step(st);
    sqlite3_finalize(st);
    return sqlite3_changes(db) > 0;
}

/* Writes a changed record back; 0 when its GUID is unknown. */
static int rec_set(const char *table, void *rec, int size, SYSTEMTIME *lastchange)
{
    char *old = malloc(size);
    int known = rec_get(table, rec, old, size);
    free(old);
    if (!known) return 0;
    now(lastchange);
    return rec_put(table, rec, size);
}

/* ---- connection ---- */

static void login(const char *guid);

static void default_file(char *out, size_t size)
{
    const char *env = getenv("XTAPI_DB");
    put(out, size, empty(env) ? "xtapi.sqlite" : env);
}

static int user_by_login(const char *login, XTUserdata *found)
{
    int n, hit = 0;
    XTUserdata *u = rec_all("users", sizeof *u, &n);
    for (int i = 0; i < n && !hit; i++)
        if (strcmp(u[i].loginname, login) == 0) { *found = u[i]; hit = 1; }
    free(u);
    return hit;
}

static void disconnect(void)
{
    if (!connected()) return;
    if (*current_user) login(NULL);
    sqlite3_close(db);
    db = NULL;
}

static int open_database(const char *file, short autologin)
{
    int version = 0;
    disconnect();
    if (sqlite3_open_v2(file, &db, SQLITE_OPEN_READWRITE | SQLITE_OPEN_CREATE, NULL) != SQLITE_OK) goto fail;
    sqlite3_stmt *st = NULL;
    if (sqlite3_prepare_v2(db, "PRAGMA user_version", -1, &st, NULL) != SQLITE_OK) goto fail;
    if (sqlite3_step(st) == SQLITE_ROW) version = sqlite3_column_int(st, 0);
    sqlite3_finalize(st);
    if (version == 0) {
        char guid[GUID_LENGTH], sql[64];
        XTUserdata admin;
        if (sqlite3_exec(db, SCHEMA, NULL, NULL, NULL) != SQLITE_OK) goto fail;
        user_add(guid, "XTADMIN", "System", "Administrator");
        rec_get("users", guid, &admin, sizeof admin);
        admin.isadmin = 1;
        rec_put("users", &admin, sizeof admin);
        snprintf(sql, sizeof sql, "PRAGMA user_version = %d", SCHEMA_VERSION);
        sqlite3_exec(db, sql, NULL, NULL, NULL);
    }
    put(db_file, sizeof db_file, file);
    XTUserdata me;
    if (autologin && !empty(getenv("USER")) && user_by_login(getenv("USER"), &me)) login(me.user_nr);
    return 1;
fail:
    sqlite3_close(db);
    db = NULL;
    return 0;
}

EXPORT short XTInitialize(void) { return 1; }

EXPORT short XTFinalize(void)
{
    disconnect();
    return 1;
}

EXPORT short XTDatabaseConnect(short showinfo, short silent, short autologin)
{
    char file[4096];
    default_file(file, sizeof file);
    return open_database(file, autologin);
}

/* SQL Server can't be had here: a server and database name connect to the stand-in database
 * named like the database, in the folder of the default one. */
EXPORT short XTDatabaseConnectMSSQL(const char *server, const char *database, const char *user,
                                    const char *password, short security, short showinfo,
                                    short silent, short autologin)
{
    char file[4096], path[4096 + 300];
    disconnect();
    if (empty(server) || empty(database)) return 0;
    default_file(file, sizeof file);
    snprintf(path, sizeof path, "%s/%s.sqlite", dirname(file), database);
    return open_database(path, autologin);
}

EXPORT short XTDatabaseDisconnect(void)
{
    int was = connected();
    disconnect();
    return was;
}

EXPORT short XTDatabaseIsConnected(void) { return connected(); }

EXPORT short XTDatabaseGetConnectionString(char *out)
{
    if (!connected()) return 0;
    snprintf(out, 2000, "Provider=SQLite;Data Source=%s", db_file);
    return 1;
}

/* The program's path: under Mono the first argument that names an .exe, else the process's binary. */
static const char *program_path(char *out, size_t size)
{
    char args[4096];
    FILE *f = fopen("/proc/self/cmdline", "rb");
    size_t n = f ? fread(args, 1, sizeof args - 1, f) : 0;
    if (f) fclose(f);
    args[n] = '\0';
    for (char *a = args; a < args + n; a += strlen(a) + 1)
        if (strlen(a) > 4 && strcmp(a + strlen(a) - 4, ".exe") == 0) return realpath(a, out) ? out : a;
    ssize_t len = readlink("/proc/self/exe", out, size - 1);
    out[len > 0 ? len : 0] = '\0';
    return out;
}

EXPORT short XTSystemGetData(XTSystemdata *rec)
{
    Dl_info info;
    char app[4096];
    int n;
    if (!connected()) return 0;
    memset(rec, 0, sizeof *rec);
    put(rec->ConnectionIniFilename, sizeof rec->ConnectionIniFilename, db_file);
    if (dladdr((void *)XTSystemGetData, &info)) put(rec->DLLFilename, sizeof rec->DLLFilename, info.dli_fname);
    put(rec->AppFilename, sizeof rec->AppFilename, program_path(app, sizeof app));
    rec->PatchlevelDB = rec->PatchlevelApplication = SCHEMA_VERSION;
    XTUserdata *u = rec_all("users", sizeof *u, &n);
    for (int i = 0; i < n; i++) rec->CurrentUserCount += u[i].isloggedin != 0;
    free(u);
    rec->LicenceUserCount = 0;
    rec->Revision = XTC_REVISION;
    put(rec->Version, sizeof rec->Version, "1.0 stand-in");
    return 1;
}

/* ---- login ---- */

/* Makes guid the current user (NULL: nobody), marking who logs in and out. */
static void login(const char *guid)
{
    XTUserdata u;
    if (*current_user && rec_get("users", current_user, &u, sizeof u)) {
        u.isloggedin = 0;
        now(&u.lastlogout);
        rec_put("users", &u, sizeof u);
    }
    *current_user = '\0';
    if (guid && rec_get("users", guid, &u, sizeof u)) {
        u.isloggedin = 1;
        now(&u.lastlogin);
        rec_put("users", &u, sizeof u);
        put(current_user, sizeof current_user, guid);
    }
}

EXPORT short XTLogin(const char *loginname, short silent)
{
    XTUserdata u;
    if (!connected() || empty(loginname) || !user_by_login(loginname, &u)) return 0;
    login(u.user_nr);
    return 1;
}

EXPORT short XTLoginByUserNr(const char *user_nr, short silent)
{
    XTUserdata u;
    if (!rec_get("users", user_nr, &u, sizeof u)) return 0;
    login(u.user_nr);
    return 1;
}

EXPORT short XTLogout(void)
{
    if (!connected() || !*current_user) return 0;
    login(NULL);
    return 1;
}

void user_name(char *out, size_t size, const XTUserdata *u) { snprintf(out, size, "%s %s", u->firstname, u->lastname); }

EXPORT short XTCurrentUserGetName(char *out)
{
    XTUserdata u;
    if (!connected()) return 0;
    if (!rec_get("users", current_user, &u, sizeof u)) {
        *out = '\0';
        return 0;
    }
    user_name(out, 80, &u);
    return 1;
}

static int timer_of(const char *user, char *project, long *started, int *paused)
{
    int found = 0;
    sqlite3_stmt *st = NULL;
    sqlite3_prepare_v2(db, "SELECT project_nr, started, paused FROM timers WHERE user_nr = ?", -1, &st, NULL);
    sqlite3_bind_text(st, 1, user, -1, SQLITE_STATIC);
    if (sqlite3_step(st) == SQLITE_ROW) {
        put(project, GUID_LENGTH, (const char *)sqlite3_column_text(st, 0));
        *started = sqlite3_column_int64(st, 1);
        *paused = sqlite3_column_int(st, 2);
        found = 1;
    }
    sqlite3_finalize(st);
    return found;
}

EXPORT void XTCurrentUserGetRunningProjectNr(char *out)
{
    char project[GUID_LENGTH] = "";
    long started;
    int paused;
    if (!connected()) return;
    if (!*current_user || !timer_of(current_user, project, &started, &paused)) *project = '\0';
    put(out, GUID_LENGTH, project);
}

/* ---- names and look-ups ---- */

EXPORT short XTUserGetName(char *out, const char *user_nr, short include_persnr)
{
    XTUserdata u;
    char name[120];
    if (!rec_get("users", user_nr, &u, sizeof u)) return 0;
    user_name(name, sizeof name, &u);
    if (include_persnr) snprintf(out, 80, "%s (%d)", name, u.persnr);
    else put(out, 80, name);
    return 1;
}

EXPORT short XTClientGetName(char *out, const char *client_nr)
{
    XTClientdata c;
    if (!rec_get("clients", client_nr, &c, sizeof c)) return 0;
    put(out, 80, c.clientname);
    return 1;
}

EXPORT short XTProjectGetName(char *out, const char *project_nr, short include_client)
{
    XTProjectdata p;
    XTClientdata c;
    if (!rec_get("projects", project_nr, &p, sizeof p)) return 0;
    if (include_client && rec_get("clients", p.client_nr, &c, sizeof c))
        snprintf(out, 255, "%s (%s)", p.projectname, c.clientname);
    else
        put(out, 255, p.projectname);
    return 1;
}

EXPORT short XTFindUserGUIDByNr(char *out, int persnr)
{
    int n, hit = 0;
    XTUserdata *u = rec_all("users", sizeof *u, &n);
    for (int i = 0; i < n && !hit; i++)
        if (u[i].persnr == persnr) { put(out, GUID_LENGTH, u[i].user_nr); hit = 1; }
    free(u);
    return hit;
}

EXPORT short XTFindClientGUIDByNr(char *out, int clientid)
{
    int n, hit = 0;
    XTClientdata *c = rec_all("clients", sizeof *c, &n);
    for (int i = 0; i < n && !hit; i++)
        if (c[i].clientid == clientid) { put(out, GUID_LENGTH, c[i].client_nr); hit = 1; }
    free(c);
    return hit;
}

EXPORT short XTFindProjectGUIDByNr(char *out, const char *projectnumber)
{
    int n, hit = 0;
    XTProjectdata *p = rec_all("projects", sizeof *p, &n);
    for (int i = 0; i < n && !hit && !empty(projectnumber); i++)
        if (strcmp(p[i].projectnumber, projectnumber) == 0) { put(out, GUID_LENGTH, p[i].project_nr); hit = 1; }
    free(p);
    return hit;
}

/* ---- lists ---- */

EXPORT void XTFreeString(char **list)
{
    free(*list);
    *list = NULL;
}

EXPORT int XTClientGetList(char **out)
{
    text t = { 0 };
    int n, count = 0;
    if (!connected()) return 0;
    XTClientdata *c = rec_all("clients", sizeof *c, &n);
    for (int i = 0; i < n; i++) line(&t, &count, "%s;%s;%d", c[i].client_nr, c[i].clientname, c[i].clientid);
    free(c);
    return hand_over(&t, out, count);
}

int assigned(const char *user, const char *project)
{
    sqlite3_stmt *st = NULL;
    sqlite3_prepare_v2(db, "SELECT 1 FROM assignments WHERE user_nr = ? AND project_nr = ?", -1, &st, NULL);
    sqlite3_bind_text(st, 1, user, -1, SQLITE_STATIC);
    sqlite3_bind_text(st, 2, project, -1, SQLITE_STATIC);
    int found = sqlite3_step(st) == SQLITE_ROW;
    sqlite3_finalize(st);
    return found;
}

EXPORT int XTProjectGetList(char **out, const char *user, const char *client, const char *parent)
{
    text t = { 0 };
    int n, count = 0;
    if (!connected()) return 0;
    XTProjectdata *p = rec_all("projects", sizeof *p, &n);
    for (int i = 0; i < n; i++) {
        XTClientdata c = { 0 };
        if (!matches(client, p[i].client_nr) || !matches(parent, p[i].parent_project_nr)
            || (!empty(user) && !assigned(user, p[i].project_nr)))
            continue;
        rec_get("clients", p[i].client_nr, &c, sizeof c);
        line(&t, &count, "%s;%s;%s;%s;%s;%d", p[i].project_nr, p[i].projectname, p[i].projectnumber,
             p[i].client_nr, c.clientname, c.clientid);
    }
    free(p);
    return hand_over(&t, out, count);
}

EXPORT int XTUserGetList(char **out)
{
    text t = { 0 };
    int n, count = 0;
    if (!connected()) return 0;
    XTUserdata *u = rec_all("users", sizeof *u, &n);
    for (int i = 0; i < n; i++)
        line(&t, &count, "%s;%d;%s;%s;%s", u[i].user_nr, u[i].persnr, u[i].firstname, u[i].lastname, u[i].loginname);
    free(u);
    return hand_over(&t, out, count);
}

/* Calls each(ts, client GUID, ctx) for every timestamp that passes the filters. */
static void each_timestamp(const char *user, const char *client, const char *project, const char *todo,
                          int state, SYSTEMTIME from, SYSTEMTIME till,
                          void (*each)(XTTimestampdata *, const char *, void *), void *ctx)
{
    int n;
    XTTimestampdata *ts = rec_all("times", sizeof *ts, &n);
    for (int i = 0; i < n; i++) {
        XTProjectdata p = { 0 };
        rec_get("projects", ts[i].project_nr, &p, sizeof p);
        if (!matches(user, ts[i].user_nr) || !matches(client, p.client_nr) || !matches(project, ts[i].project_nr)
            || !matches(todo, ts[i].todo_nr) || (state != -1 && state != ts[i].state)
            || !in_range(ts[i].FromTime, from, till))
            continue;
        each(&ts[i], p.client_nr, ctx);
    }
    free(ts);
}

typedef struct { text t; int count; } list_ctx;

static void timestamp_line(XTTimestampdata *ts, const char *client, void *ctx)
{
    list_ctx *l = ctx;
    char from[20], till[20];
    format_time(from, sizeof from, ts->FromTime);
    format_time(till, sizeof till, ts->TillTime);
    line(&l->t, &l->count, "%s;%s;%s;%s;%s;%s;%d", ts->times_nr, ts->project_nr, ts->user_nr, client, from, till,
         ts->minutesneeded);
}

EXPORT int XTTimestampGetList(char **out, const char *user, const char *client, const char *project,
                              const char *todo, int state, SYSTEMTIME from, SYSTEMTIME till)
{
    list_ctx l = { { 0 }, 0 };
    if (!connected()) return 0;
    each_timestamp(user, client, project, todo, state, from, till, timestamp_line, &l);
    return hand_over(&l.t, out, l.count);
}

static void add_minutes(XTTimestampdata *ts, const char *client, void *sum) { *(long *)sum += ts->minutesneeded; }

EXPORT int XTCalcTotalMinutes(const char *user, const char *client, const char *project, const char *todo,
                              int state, SYSTEMTIME from, SYSTEMTIME till)
{
    long sum = 0;
    if (!connected()) return 0;
    each_timestamp(user, client, project, todo, state, from, till, add_minutes, &sum);
    return sum;
}

EXPORT int XTTaskGetList(char **out, const char *user, const char *client, const char *project, int state,
                         SYSTEMTIME duefrom, SYSTEMTIME duetill)
{
    text t = { 0 };
    int n, count = 0;
    char due[20];
    if (!connected()) return 0;
    XTTododata *k = rec_all("tasks", sizeof *k, &n);
    for (int i = 0; i < n; i++) {
        XTProjectdata p = { 0 };
        rec_get("projects", k[i].project_nr, &p, sizeof p);
        if (!matches(user, k[i].user_nr) || !matches(client, p.client_nr) || !matches(project, k[i].project_nr)
            || (state != -1 && state != k[i].taskstate) || !in_range(k[i].datedue, duefrom, duetill))
            continue;
        format_time(due, sizeof due, k[i].datedue);
        line(&t, &count, "%s;%s;%s;%d;%d;%d;%d;%d;%d;%s;%s", k[i].todo_nr, k[i].project_nr, k[i].user_nr,
             k[i].todonumber, k[i].taskstate, k[i].progress, k[i].priority, k[i].minutesestimated,
             k[i].minutesneeded, due, k[i].subject);
    }
    free(k);
    return hand_over(&t, out, count);
}

/* ---- records ---- */

EXPORT short XTClientGetData(const char *guid, XTClientdata *rec) { return rec_get("clients", guid, rec, sizeof *rec); }
EXPORT short XTClientContactGetData(const char *guid, XTClientContactdata *rec) { return rec_get("contacts", guid, rec, sizeof *rec); }
EXPORT short XTProjectGetData(const char *guid, XTProjectdata *rec) { return rec_get("projects", guid, rec, sizeof *rec); }
EXPORT short XTUserGetData(const char *guid, XTUserdata *rec) { return rec_get("users", guid, rec, sizeof *rec); }
EXPORT short XTTimestampGetData(const char *guid, XTTimestampdata *rec) { return rec_get("times", guid, rec, sizeof *rec); }
EXPORT short XTTaskGetData(const char *guid, XTTododata *rec) { return rec_get("tasks", guid, rec, sizeof *rec); }

int client_set(XTClientdata *rec) { return rec_set("clients", rec, sizeof *rec, &rec->lastchange); }
int timestamp_set(XTTimestampdata *rec) { return rec_set("times", rec, sizeof *rec, &rec->lastchange); }
int task_set(XTTododata *rec) { return rec_set("tasks", rec, sizeof *rec, &rec->lastchange); }

EXPORT short XTClientContactSetData(XTClientContactdata *rec) { return rec_set("contacts", rec, sizeof *rec, &rec->lastchange); }
EXPORT short XTTaskSetData(XTTododata *rec) { return task_set(rec); }

/* Is name taken by a project other than guid? */
static int project_name_taken(const char *name, const char *guid)
{
    int n, taken = 0;
    XTProjectdata *p = rec_all("projects", sizeof *p, &n);
    for (int i = 0; i < n; i++) taken |= strcmp(p[i].projectname, name) == 0 && strcmp(p[i].project_nr, guid) != 0;
    free(p);
    return taken;
}

static int login_taken(const char *login, const char *guid)
{
    XTUserdata u;
    return user_by_login(login, &u) && strcmp(u.user_nr, guid) != 0;
}

int project_set(XTProjectdata *rec)
{
    if (project_name_taken(rec->projectname, rec->project_nr)) return 0;
    return rec_set("projects", rec, sizeof *rec, &rec->lastchange);
}

int user_set(XTUserdata *rec)
{
    if (login_taken(rec->loginname, rec->user_nr)) return 0;
    return rec_set("users", rec, sizeof *rec, &rec->lastchange);
}

EXPORT short XTProjectSetData(XTProjectdata *rec) { return project_set(rec); }
EXPORT short XTUserSetData(XTUserdata *rec) { return user_set(rec); }

/* ---- add and delete ---- */

/* 1 + the highest number that number_of gives for the records of table. */
static int next_number(const char *table, int size, int (*number_of)(const void *))
{
    int n, high = 0;
    char *all = rec_all(table, size, &n);
    for (int i = 0; i < n; i++)
        if (number_of(all + (size_t)i * size) > high) high = number_of(all + (size_t)i * size);
    free(all);
    return high + 1;
}

static int clientid_of(const void *r) { return ((const XTClientdata *)r)->clientid; }
static int projectnumber_of(const void *r) { return atoi(((const XTProjectdata *)r)->projectnumber); }
static int persnr_of(const void *r) { return ((const XTUserdata *)r)->persnr; }
static int todonumber_of(const void *r) { return ((const XTTododata *)r)->todonumber; }

/* Stamps a new record with its creator and dates, stores it and hands out its GUID. */
static int add_record(const char *table, void *rec, int size, char *creator, SYSTEMTIME *created,
                      SYSTEMTIME *changed, char *guid)
{
    put(creator, GUID_LENGTH, current_user);
    now(created);
    *changed = *created;
    if (!rec_put(table, rec, size)) return 0;
    put(guid, GUID_LENGTH, rec);
    return 1;
}

int client_add(char *guid, const char *name)
{
    XTClientdata c = { 0 };
    if (!connected() || empty(name)) return 0;
    new_guid(c.client_nr);
    put(c.clientname, sizeof c.clientname, name);
    c.clientid = next_number("clients", sizeof c, clientid_of);
    c.active = 1;
    return add_record("clients", &c, sizeof c, c.creator_nr, &c.datecreated, &c.lastchange, guid);
}

int project_add(char *guid, const char *name, const char *client, const char *parent)
{
    XTProjectdata p = { 0 };
    XTClientdata c;
    if (!connected() || empty(name) || project_name_taken(name, "")
        || (!empty(client) && !rec_get("clients", client, &c, sizeof c)))
        return 0;
    new_guid(p.project_nr);
    put(p.projectname, sizeof p.projectname, name);
    put(p.client_nr, sizeof p.client_nr, client);
    put(p.parent_project_nr, sizeof p.parent_project_nr, parent);
    snprintf(p.projectnumber, sizeof p.projectnumber, "%d", next_number("projects", sizeof p, projectnumber_of));
    return add_record("projects", &p, sizeof p, p.creator_nr, &p.datecreated, &p.lastchange, guid);
}

int user_add(char *guid, const char *login, const char *first, const char *last)
{
    XTUserdata u = { 0 };
    if (!connected() || empty(login) || login_taken(login, "")) return 0;
    new_guid(u.user_nr);
    put(u.loginname, sizeof u.loginname, login);
    put(u.firstname, sizeof u.firstname, first);
    put(u.lastname, sizeof u.lastname, last);
    u.persnr = next_number("users", sizeof u, persnr_of);
    u.active = 1;
    return add_record("users", &u, sizeof u, u.creator_nr, &u.datecreated, &u.lastchange, guid);
}

int task_add(char *guid, const char *user, const char *project, const char *subject, const char *text)
{
    XTTododata k = { 0 };
    XTUserdata u;
    XTProjectdata p;
    if (empty(subject) || !rec_get("users", user, &u, sizeof u) || !rec_get("projects", project, &p, sizeof p)) return 0;
    new_guid(k.todo_nr);
    put(k.subject, sizeof k.subject, subject);
    put(k.text, sizeof k.text, text);
    put(k.user_nr, sizeof k.user_nr, user);
    put(k.project_nr, sizeof k.project_nr, project);
    k.todonumber = next_number("tasks", sizeof k, todonumber_of);
    return add_record("tasks", &k, sizeof k, k.creator_nr, &k.datecreated, &k.lastchange, guid);
}

int timestamp_add(const char *user, const char *project, SYSTEMTIME from, SYSTEMTIME till, int manual,
                  const char *comment)
{
    XTTimestampdata ts = { 0 };
    new_guid(ts.times_nr);
    ts.FromTime = from;
    ts.TillTime = till;
    ts.minutesneeded = minutes_between(from, till);
    ts.manualentry = manual;
    put(ts.comment, sizeof ts.comment, comment);
    put(ts.project_nr, sizeof ts.project_nr, project);
    put(ts.user_nr, sizeof ts.user_nr, user);
    put(ts.creator_nr, sizeof ts.creator_nr, empty(current_user) ? user : current_user);
    now(&ts.lastchange);
    return rec_put("times", &ts, sizeof ts);
}

EXPORT short XTProjectAdd(char *guid, const char *name, const char *client, const char *parent)
{
    return project_add(guid, name, client, parent);
}

EXPORT short XTUserAdd(char *guid, const char *login, const char *first, const char *last)
{
    return user_add(guid, login, first, last);
}

EXPORT short XTClientContactAdd(char *guid, const char *client, const char *last, const char *first,
                                const char *description, int type)
{
    XTClientContactdata k = { 0 };
    XTClientdata c;
    if (empty(last) || !rec_get("clients", client, &c, sizeof c)) return 0;
    new_guid(k.contact_nr);
    put(k.client_nr, sizeof k.client_nr, client);
    put(k.lastname, sizeof k.lastname, last);
    put(k.firstname, sizeof k.firstname, first);
    put(k.description, sizeof k.description, description);
    k.contacttype = type;
    k.active = 1;
    return add_record("contacts", &k, sizeof k, k.creator_nr, &k.datecreated, &k.lastchange, guid);
}

EXPORT short XTClientDelete(const char *guid) { return rec_delete("clients", guid); }
EXPORT short XTProjectDelete(const char *guid) { return rec_delete("projects", guid); }
EXPORT short XTUserDelete(const char *guid) { return rec_delete("users", guid); }
EXPORT short XTTimestampDelete(const char *guid) { return rec_delete("times", guid); }
EXPORT short XTTaskDelete(const char *guid) { return rec_delete("tasks", guid); }

EXPORT short XTUserAssignProject(const char *user, const char *project, const char *parent)
{
    XTUserdata u;
    XTProjectdata p;
    if (!rec_get("users", user, &u, sizeof u) || !rec_get("projects", project, &p, sizeof p)) return 0;
    sqlite3_stmt *st = NULL;
    sqlite3_prepare_v2(db, "INSERT OR IGNORE INTO assignments (user_nr, project_nr) VALUES (?, ?)", -1, &st, NULL);
    sqlite3_bind_text(st, 1, user, -1, SQLITE_STATIC);
    sqlite3_bind_text(st, 2, project, -1, SQLITE_STATIC);
    int ok = sqlite3_step(st) == SQLITE_DONE;
    sqlite3_finalize(st);
    return ok;
}

/* ---- totals ---- */

/* Minutes of project i's timestamps plus those of its subprojects. */
static long project_total(XTProjectdata *p, int n, int i, XTTimestampdata *ts, int nts, int depth)
{
    long sum = 0;
    for (int k = 0; k < nts; k++)
        if (strcmp(ts[k].project_nr, p[i].project_nr) == 0) sum += ts[k].minutesneeded;
    for (int k = 0; k < n && depth < n; k++)
        if (strcmp(p[k].parent_project_nr, p[i].project_nr) == 0) sum += project_total(p, n, k, ts, nts, depth + 1);
    return sum;
}

EXPORT short XTRecalcProjectTotalsAll(const char *client)
{
    int n, nts;
    if (!connected()) return 0;
    XTProjectdata *p = rec_all("projects", sizeof *p, &n);
    XTTimestampdata *ts = rec_all("times", sizeof *ts, &nts);
    for (int i = 0; i < n; i++) {
        if (!matches(client, p[i].client_nr)) continue;
        XTProjectdata changed = p[i];
        changed.minutesneeded = project_total(p, n, i, ts, nts, 0);
        rec_put("projects", &changed, sizeof changed);
    }
    free(p);
    free(ts);
    return 1;
}

/* ---- the project timer ---- */

#define XTCMD_START 0
#define XTCMD_STOP 1
#define XTCMD_PAUSE 2

static void set_timer(const char *project, long started, int paused)
{
    sqlite3_stmt *st = NULL;
    if (project == NULL) {
        sqlite3_prepare_v2(db, "DELETE FROM timers WHERE user_nr = ?", -1, &st, NULL);
    } else {
        sqlite3_prepare_v2(db, "INSERT OR REPLACE INTO timers (user_nr, project_nr, started, paused) VALUES (?, ?, ?, ?)",
                           -1, &st, NULL);
        sqlite3_bind_text(st, 2, project, -1, SQLITE_STATIC);
        sqlite3_bind_int64(st, 3, started);
        sqlite3_bind_int(st, 4, paused);
    }
    sqlite3_bind_text(st, 1, current_user, -1, SQLITE_STATIC);
    sqlite3_step(st);
    sqlite3_finalize(st);
}

/* Books the time from started till now as a timestamp. */
static void book(const char *project, long started)
{
    SYSTEMTIME from, till;
    from_time_t(started, &from);
    now(&till);
    timestamp_add(current_user, project, from, till, 0, "");
}

EXPORT short XTSendCommand(int command, const char *params)
{
    char project[GUID_LENGTH];
    long started;
    int paused;
    XTProjectdata p;
    if (!connected() || !*current_user) return 0;
    int has = timer_of(current_user, project, &started, &paused);
    switch (command) {
    case XTCMD_START: {
        const char *target = !empty(params) ? params : has ? project : NULL;
        if (target == NULL || !rec_get("projects", target, &p, sizeof p)) return 0;
        if (has && !paused) book(project, started);
        set_timer(target, time(NULL), 0);
        return 1;
    }
    case XTCMD_STOP:
        if (!has) return 0;
        if (!paused) book(project, started);
        set_timer(NULL, 0, 0);
        return 1;
    case XTCMD_PAUSE:
        if (!has || paused) return 0;
        book(project, started);
        set_timer(project, time(NULL), 1);
        return 1;
    }
    return 0;
}
