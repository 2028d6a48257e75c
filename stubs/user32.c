/* Stand-in for the Windows user32.dll: the two calls that WinAPI.vb declares.
 * The desktop is a folder (USER32_DESKTOP, else /tmp/user32-desktop); each window in it is a file
 * named by its class, or CLASS:TITLE, and its handle is the file's inode number. */
#include <dirent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define WM_COPYDATA 74

/* Laid out as WinAPI.vb declares it. */
typedef struct {
    int32_t dwData;
    int32_t cbData;
    const char *lpData;
} COPYDATASTRUCT;

static const char *desktop(void)
{
    const char *dir = getenv("USER32_DESKTOP");
    return dir && *dir ? dir : "/tmp/user32-desktop";
}

static int handle_of(const char *path)
{
    struct stat st;
    if (stat(path, &st) != 0)
        return 0;
    int handle = (int)(st.st_ino & 0x7fffffff);
    return handle ? handle : 1;
}

static int matches(const char *name, const char *class, const char *title)
{
    size_t len = strlen(class);
    if (strncmp(name, class, len) != 0)
        return 0;
    if (!title)
        return name[len] == '\0' || name[len] == ':';
    return name[len] == ':' && strcmp(name + len + 1, title) == 0;
}

/* Puts into path the window file of that class and title, or, with a null class, of that handle;
 * returns its handle, or 0 when there is none. */
static int find_window(const char *class, const char *title, int handle, char *path, size_t size)
{
    DIR *dir = opendir(desktop());
    struct dirent *entry;
    int found = 0;
    if (!dir)
        return 0;
    while (!found && (entry = readdir(dir))) {
        if (entry->d_name[0] == '.' || (class && !matches(entry->d_name, class, title)))
            continue;
        snprintf(path, size, "%s/%s", desktop(), entry->d_name);
        found = handle_of(path);
        if (!class && found != handle)
            found = 0;
    }
    closedir(dir);
    return found;
}

int FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    char path[4096];
    return lpClassName ? find_window(lpClassName, lpWindowName, 0, path, sizeof path) : 0;
}

int SendMessageA(intptr_t hWnd, int wMsg, int wParam, COPYDATASTRUCT *lParam)
{
    char path[4096];
    FILE *window;
    (void)wParam;
    if (wMsg != WM_COPYDATA || hWnd == 0 || !find_window(NULL, NULL, (int)hWnd, path, sizeof path))
        return 0;
    if (!(window = fopen(path, "ab")))
        return 0;
    fwrite(lParam->lpData, 1, (size_t)lParam->cbData, window);
    fclose(window);
    return 1;
}
