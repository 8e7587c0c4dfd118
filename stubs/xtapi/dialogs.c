/* Stand-in for xtapi.dll: the selection and edit dialogs. The real ones belong to the
 * time-tracking program, which is not rebuilt; these are plain zenity dialogs (zenity from PATH).
 * Exit status 0 is OK; anything else is Cancel, and the function then gives 0 and changes nothing. */
#define _GNU_SOURCE
#include <errno.h>
#include <fcntl.h>
#include <spawn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>
#include "xtapi.h"

extern char **environ;

/* Runs zenity with args (NULL-terminated, without the program name); gives what it printed,
 * without the last line break, malloc'ed, or NULL on Cancel. */
static char *zenity(const char **args)
{
    int fd[2], status, n = 0;
    size_t len = 0;
    char *out = malloc(1), chunk[4096];
    ssize_t got;
    pid_t pid;
    posix_spawn_file_actions_t actions;

    while (args[n] != NULL) n++;
    const char **argv = calloc(n + 2, sizeof *argv);
    argv[0] = "zenity";
    memcpy(argv + 1, args, n * sizeof *argv);
    if (pipe2(fd, O_CLOEXEC) != 0) { free(argv); free(out); return NULL; }
    posix_spawn_file_actions_init(&actions);
    posix_spawn_file_actions_adddup2(&actions, fd[1], 1);
    int failed = posix_spawnp(&pid, "zenity", &actions, NULL, (char **)argv, environ);
    posix_spawn_file_actions_destroy(&actions);
    free(argv);
    close(fd[1]);
    while (!failed && ((got = read(fd[0], chunk, sizeof chunk)) > 0 || (got < 0 && errno == EINTR)))
        if (got > 0) {
            out = realloc(out, len + got + 1);
            memcpy(out + len, chunk, got);
            len += got;
        }
    close(fd[0]);
    out[len] = '\0';
    while (!failed && waitpid(pid, &status, 0) < 0 && errno == EINTR) {}
    if (failed || !WIFEXITED(status) || WEXITSTATUS(status) != 0) { free(out); return NULL; }
    if (len > 0 && out[len - 1] == '\n') out[len - 1] = '\0';
    return out;
}

/* Splits a --forms answer at "|" into want fields; 0 when it has another count. */
static int fields(char *answer, char **field, int want)
{
    for (int n = 0; n < want; n++)
        if ((field[n] = strsep(&answer, "|")) == NULL) return 0;
    return answer == NULL;
}

/* A --forms dialog with the given entries; NULL on Cancel. */
static char *form(const char *title, const char *text, const char **entries, int count)
{
    const char *args[16] = { "--forms", "--title", title, "--text", text };
    char labels[8][80];
    int n = 5;
    for (int i = 0; i < count; i++) {
        snprintf(labels[i], sizeof labels[i], "--add-entry=%s", entries[i]);
        args[n++] = labels[i];
    }
    args[n] = NULL;
    return zenity(args);
}

/* A --list of GUID and name (the GUID column hidden); the chosen GUID goes into out. */
static int choose(char *out, const char **rows, int count, const char *title, const char *text)
{
    const char **args = calloc(2 * count + 16, sizeof *args);
    int n = 0;
    args[n++] = "--list";
    args[n++] = "--title";
    args[n++] = empty(title) ? "Select" : title;
    if (!empty(text)) { args[n++] = "--text"; args[n++] = text; }
    args[n++] = "--column=GUID";
    args[n++] = "--column=Name";
    args[n++] = "--hide-column=1";
    args[n++] = "--print-column=1";
    for (int i = 0; i < 2 * count; i++) args[n++] = rows[i];
    char *answer = zenity(args);
    free(args);
    int ok = !empty(answer);
    if (ok) put(out, GUID_LENGTH, answer);
    free(answer);
    return ok;
}

static int holds(const char *name, const char *search) { return empty(search) || strstr(name, search) != NULL; }

EXPORT short XTSelectUser(char *out, const char *search, const char *title, const char *text)
{
    int n, count = 0;
    XTUserdata *u = rec_all("users", sizeof *u, &n);
    const char **rows = calloc(2 * n + 1, sizeof *rows);
    char (*names)[120] = calloc(n + 1, sizeof *names);
    for (int i = 0; i < n; i++) {
        user_name(names[i], sizeof names[i], &u[i]);
        if (!holds(names[i], search)) continue;
        rows[2 * count] = u[i].user_nr;
        rows[2 * count++ + 1] = names[i];
    }
    int ok = connected() && choose(out, rows, count, title, text);
    free(rows);
    free(names);
    free(u);
    return ok;
}

EXPORT short XTSelectClient(char *out, const char *search, const char *title, const char *text)
{
    int n, count = 0;
    XTClientdata *c = rec_all("clients", sizeof *c, &n);
    const char **rows = calloc(2 * n + 1, sizeof *rows);
    for (int i = 0; i < n; i++) {
        if (!holds(c[i].clientname, search)) continue;
        rows[2 * count] = c[i].client_nr;
        rows[2 * count++ + 1] = c[i].clientname;
    }
    int ok = connected() && choose(out, rows, count, title, text);
    free(rows);
    free(c);
    return ok;
}

EXPORT short XTSelectProject(char *out, char *user, char *client, const char *search, const char *title,
                             const char *text)
{
    int n, count = 0;
    char guid[GUID_LENGTH];
    XTProjectdata p, *all = rec_all("projects", sizeof *all, &n);
    const char **rows = calloc(2 * n + 1, sizeof *rows);
    for (int i = 0; i < n; i++) {
        if (!holds(all[i].projectname, search) || (!empty(client) && strcmp(client, all[i].client_nr) != 0))
            continue;
        if (!empty(user) && !assigned(user, all[i].project_nr)) continue;
        rows[2 * count] = all[i].project_nr;
        rows[2 * count++ + 1] = all[i].projectname;
    }
    int ok = connected() && choose(guid, rows, count, title, text) && rec_get("projects", guid, &p, sizeof p);
    if (ok) {
        put(out, GUID_LENGTH, guid);
        if (client != NULL) put(client, GUID_LENGTH, p.client_nr);
    }
    free(rows);
    free(all);
    return ok;
}

/* ---- new records ---- */

EXPORT short XTDialogClientNew(char *out)
{
    const char *entries[] = { "Client name" };
    char *answer = connected() ? form("New client", "New client", entries, 1) : NULL;
    int ok = answer != NULL && client_add(out, answer);
    free(answer);
    return ok;
}

EXPORT short XTDialogProjectNew(char *out, const char *parent, const char *client)
{
    const char *entries[] = { "Project name" };
    char *answer = connected() ? form("New project", "New project", entries, 1) : NULL;
    int ok = answer != NULL && project_add(out, answer, client, parent);
    free(answer);
    return ok;
}

EXPORT short XTDialogUserNew(char *out, const char *login)
{
    const char *entries[] = { "First name", "Last name" };
    char *f[2], *answer = connected() ? form("New user", login ? login : "", entries, 2) : NULL;
    int ok = answer != NULL && fields(answer, f, 2) && !empty(f[0]) && !empty(f[1]) && user_add(out, login, f[0], f[1]);
    free(answer);
    return ok;
}

EXPORT short XTDialogTaskNew(char *out, const char *user, const char *project)
{
    const char *entries[] = { "Subject", "Text" };
    char *f[2], *answer = connected() ? form("New task", "New task", entries, 2) : NULL;
    int ok = answer != NULL && fields(answer, f, 2) && task_add(out, user, project, f[0], f[1]);
    free(answer);
    return ok;
}

EXPORT short XTDialogTimestampManualEntry(const char *user, const char *project)
{
    const char *entries[] = { "From (YYYY-MM-DD HH:MM)", "Till (YYYY-MM-DD HH:MM)", "Comment" };
    char who[GUID_LENGTH], what[GUID_LENGTH] = "", none[GUID_LENGTH] = "", *f[3];
    XTUserdata u;
    XTProjectdata p;
    SYSTEMTIME from, till;

    put(who, sizeof who, empty(user) ? current_user : user);
    if (empty(who) && !XTSelectUser(who, "", "New timestamp", "User")) return 0;
    if (!rec_get("users", who, &u, sizeof u)) return 0;
    if (!empty(project)) put(what, sizeof what, project);
    else if (!XTSelectProject(what, none, none, "", "New timestamp", "Project")) return 0;
    if (!rec_get("projects", what, &p, sizeof p)) return 0;
    char *answer = form("New timestamp", "New timestamp", entries, 3);
    int ok = answer != NULL && fields(answer, f, 3) && parse_time(f[0], &from) && parse_time(f[1], &till)
             && minutes_between(from, till) >= 0 && timestamp_add(who, what, from, till, 1, f[2]);
    free(answer);
    return ok;
}

/* ---- edits: one field each, saved under the SetData rules ---- */

/* Reads the record and asks for a new value of field in an --entry dialog; 0 on Cancel, or when
 * a required field is left empty. */
static int edit(const char *table, const char *guid, void *rec, int size, char *field, size_t field_size,
                const char *title, const char *label, int required)
{
    if (!rec_get(table, guid, rec, size)) return 0;
    const char *args[] = { "--entry", "--title", title, "--text", label, "--entry-text", field, NULL };
    char *answer = zenity(args);
    int ok = answer != NULL && (!required || *answer != '\0');
    if (ok) put(field, field_size, answer);
    free(answer);
    return ok;
}

EXPORT short XTDialogClientEdit(const char *guid)
{
    XTClientdata c;
    return edit("clients", guid, &c, sizeof c, c.clientname, sizeof c.clientname, "Edit client", "Client name", 1)
           && client_set(&c);
}

EXPORT short XTDialogProjectEdit(const char *guid)
{
    XTProjectdata p;
    return edit("projects", guid, &p, sizeof p, p.projectname, sizeof p.projectname, "Edit project", "Project name", 1)
           && project_set(&p);
}

EXPORT short XTDialogUserEdit(const char *guid)
{
    XTUserdata u;
    return edit("users", guid, &u, sizeof u, u.loginname, sizeof u.loginname, "Edit user", "Login name", 1)
           && user_set(&u);
}

EXPORT short XTDialogTaskEdit(const char *guid)
{
    XTTododata k;
    return edit("tasks", guid, &k, sizeof k, k.subject, sizeof k.subject, "Edit task", "Subject", 1) && task_set(&k);
}

EXPORT short XTDialogTimestampEdit(const char *guid)
{
    XTTimestampdata ts;
    return edit("times", guid, &ts, sizeof ts, ts.comment, sizeof ts.comment, "Edit timestamp", "Comment", 0)
           && timestamp_set(&ts);
}
