/* Stand-in for the Windows kernel32 calls that GCPOINTSET makes (Logging.vb, KSPCommon.vb):
 * GetPrivateProfileString, GetPrivateProfileInt, WritePrivateProfileString and GetSystemTime.
 * Built into libkernel32.so, which Mono loads for "kernel32" from beside the program.
 * INI sections and keys are matched case-insensitively; "\" in a path is read as "/". */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define MAX_LINES 4096
#define LINE_LEN 2048

typedef struct { char text[LINE_LEN]; } Line;

static void unix_path(const char *in, char *out, size_t size) {
    size_t i;
    for (i = 0; in[i] && i + 1 < size; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = '\0';
}

static char *trim(char *s) {
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Reads the file's lines, their ends stripped; returns the count, or -1 when it can't be opened. */
static int read_lines(const char *file, Line *lines) {
    char path[4096];
    FILE *f;
    int n = 0;
    unix_path(file, path, sizeof path);
    if (!(f = fopen(path, "r"))) return -1;
    while (n < MAX_LINES && fgets(lines[n].text, LINE_LEN, f)) {
        lines[n].text[strcspn(lines[n].text, "\r\n")] = '\0';
        n++;
    }
    fclose(f);
    return n;
}

/* Is the line "[section]"? */
static int is_section(const char *line, const char *section) {
    char buf[LINE_LEN], *s = buf, *end;
    strcpy(buf, line);
    s = trim(s);
    if (*s != '[' || !(end = strchr(s, ']'))) return 0;
    *end = '\0';
    return section == NULL || strcasecmp(trim(s + 1), section) == 0;
}

/* Is the line "key=value"? Then *value points at the value in line. */
static int is_key(char *line, const char *key, char **value) {
    char buf[LINE_LEN], *eq = strchr(line, '=');
    if (!eq || (size_t)(eq - line) >= sizeof buf) return 0;
    memcpy(buf, line, eq - line);
    buf[eq - line] = '\0';
    if (strcasecmp(trim(buf), key) != 0) return 0;
    *value = eq + 1;
    return 1;
}

/* Finds the key in the section: returns its line index (value set), else -1; *section_end is the
 * index after the section's last line that isn't blank, or -1 when the section is missing. */
static int find_key(Line *lines, int n, const char *section, const char *key, char **value, int *section_end) {
    int i, in_section = 0;
    *section_end = -1;
    for (i = 0; i < n; i++) {
        if (is_section(lines[i].text, NULL)) {
            in_section = is_section(lines[i].text, section);
            if (in_section) *section_end = i + 1;
        } else if (in_section) {
            if (is_key(lines[i].text, key, value)) return i;
            if (lines[i].text[strspn(lines[i].text, " \t")] != '\0') *section_end = i + 1;
        }
    }
    return -1;
}

static Line *lines_buffer(void) {
    static Line *lines;
    if (!lines) lines = malloc(sizeof(Line) * (MAX_LINES + 2));
    return lines;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def, char *out,
                            unsigned int size, const char *file) {
    Line *lines = lines_buffer();
    char *value = NULL;
    const char *result = def ? def : "";
    int n = read_lines(file, lines), end;
    if (n > 0 && find_key(lines, n, section, key, &value, &end) >= 0) result = trim(value);
    if (size == 0) return 0;
    strncpy(out, result, size - 1);
    out[size - 1] = '\0';
    return (int)strlen(out);
}

int GetPrivateProfileInt(const char *section, const char *key, int def, const char *file) {
    char buf[64];
    GetPrivateProfileString(section, key, "", buf, sizeof buf, file);
    return isdigit((unsigned char)buf[buf[0] == '-']) ? atoi(buf) : def;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file) {
    Line *lines = lines_buffer();
    char path[4096], *old, entry[LINE_LEN];
    FILE *f;
    int n = read_lines(file, lines), i, at, end;
    if (n < 0) n = 0;
    snprintf(entry, sizeof entry, "%s=%s", key, value ? value : "");
    at = find_key(lines, n, section, key, &old, &end);
    if (at >= 0) {
        strcpy(lines[at].text, entry);
    } else if (end >= 0) {
        memmove(&lines[end + 1], &lines[end], sizeof(Line) * (n - end));
        strcpy(lines[end].text, entry);
        n++;
    } else {
        snprintf(lines[n++].text, LINE_LEN, "[%s]", section);
        strcpy(lines[n++].text, entry);
    }
    unix_path(file, path, sizeof path);
    if (!(f = fopen(path, "w"))) return 0;
    for (i = 0; i < n; i++) fprintf(f, "%s\r\n", lines[i].text);
    return fclose(f) == 0;
}

typedef struct {
    unsigned short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds;
} SYSTEMTIME;

void GetSystemTime(SYSTEMTIME *st) {
    struct timespec now;
    struct tm utc;
    clock_gettime(CLOCK_REALTIME, &now);
    gmtime_r(&now.tv_sec, &utc);
    st->wYear = utc.tm_year + 1900;
    st->wMonth = utc.tm_mon + 1;
    st->wDayOfWeek = utc.tm_wday;
    st->wDay = utc.tm_mday;
    st->wHour = utc.tm_hour;
    st->wMinute = utc.tm_min;
    st->wSecond = utc.tm_sec;
    st->wMilliseconds = now.tv_nsec / 1000000;
}
