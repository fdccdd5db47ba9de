/*
 * Stand-in for the few Windows API functions that the programs import, mapped to this library
 * with Mono dllmap entries in each program's App.config:
 *   kernel32: LoadLibrary, GetProcAddress, FreeLibrary, on dlopen, dlsym and dlclose;
 *   user32:   SendMessage, for the list view header's sort bits (LVM_GETHEADER, HDM_GETITEM,
 *             HDM_SETITEM). It keeps the header items' format bits per header and column.
 */
#include <dlfcn.h>
#include <limits.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

void *LoadLibrary(const char *file)
{
    char path[PATH_MAX];
    char *p;

    /* Backslashes read as '/', and a relative path resolves against the current directory. */
    if (file[0] == '/' || file[0] == '\\' || !getcwd(path, sizeof(path) - 2))
        path[0] = '\0';
    else
        strcat(path, "/");
    strncat(path, file, sizeof(path) - strlen(path) - 1);
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return dlopen(path, RTLD_NOW);
}

void *GetProcAddress(void *module, const char *name)
{
    return module ? dlsym(module, name) : NULL;
}

int FreeLibrary(void *module)
{
    return module && dlclose(module) == 0;
}

#define LVM_GETHEADER 0x101F
#define HDM_GETITEM 0x120B
#define HDM_SETITEM 0x120C
#define HDI_FORMAT 0x4

/* The native header item layout that ListViewExtensions.HDITEM mirrors. */
typedef struct {
    unsigned int mask;
    int cxy;
    char *pszText;
    void *hbm;
    int cchTextMax;
    int fmt;
    intptr_t lParam;
    int iImage;
    int iOrder;
    unsigned int type;
    void *pvFilter;
    unsigned int state;
} HDITEM;

#define MAX_ITEMS 256

static struct {
    intptr_t header;
    intptr_t column;
    int fmt;
} items[MAX_ITEMS];
static int item_count;

static int *format_of(intptr_t header, intptr_t column)
{
    int i;

    for (i = 0; i < item_count; i++)
        if (items[i].header == header && items[i].column == column)
            return &items[i].fmt;
    if (item_count == MAX_ITEMS)
        return NULL;
    items[item_count].header = header;
    items[item_count].column = column;
    items[item_count].fmt = 0;
    return &items[item_count++].fmt;
}

intptr_t SendMessage(intptr_t window, unsigned int msg, intptr_t wparam, intptr_t lparam)
{
    HDITEM *item = (HDITEM *)lparam;
    int *fmt;

    switch (msg) {
    case LVM_GETHEADER:
        /* The list view's header is known by the list view's own handle. */
        return window;
    case HDM_GETITEM:
    case HDM_SETITEM:
        if (!window || !item || !(fmt = format_of(window, wparam)))
            return 0;
        if (item->mask & HDI_FORMAT) {
            if (msg == HDM_GETITEM)
                item->fmt = *fmt;
            else
                *fmt = item->fmt;
        }
        return 1;
    default:
        return 0;
    }
}
