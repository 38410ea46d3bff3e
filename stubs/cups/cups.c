/* Stand-in for CUPS's client library (libcups.so.2), the printer system that Mono's
 * System.Drawing asks for the installed printers; it is not CUPS and prints nothing. It lists
 * as printers the names in the PRINTERS environment variable, one a line, so a name may hold
 * spaces. No printer is the default, and none has options. */
#include <stdlib.h>
#include <string.h>

typedef struct { char *name, *value; } cups_option_t;
typedef struct { char *name, *instance; int is_default, num_options; cups_option_t *options; } cups_dest_t;

int cupsGetDests(cups_dest_t **dests)
{
    const char *names = getenv("PRINTERS");
    int count = 0;

    *dests = NULL;
    while (names && *names) {
        size_t length = strcspn(names, "\n");
        if (length) {
            *dests = realloc(*dests, (count + 1) * sizeof **dests);
            (*dests)[count++] = (cups_dest_t){ strndup(names, length), NULL, 0, 0, NULL };
        }
        names += length + (names[length] != 0);
    }
    return count;
}

void cupsFreeDests(int count, cups_dest_t *dests)
{
    while (count--)
        free(dests[count].name);
    free(dests);
}

const char *cupsGetDefault(void)
{
    return NULL;
}

