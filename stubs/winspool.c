/*
 * Stand-in for Windows' winspool.drv: the four spooler functions that PrintDialogForm calls
 * (GetDefaultPrinter, OpenPrinter, GetPrinter at level 2, ClosePrinter), answered from CUPS.
 * Strings are UTF-8 char*, as Mono marshals them; the level 2 record is laid out as
 * PrintDialogForm's PrinterInfo structure reads it, its strings after it in the same buffer.
 */
#include <cups/cups.h>
#include <stdlib.h>
#include <string.h>

typedef struct {
    char *serverName, *printerName, *shareName, *portName, *driverName, *comment, *location;
    void *devMode;
    char *separatorFile, *printProcessor, *datatype, *parameters;
    void *securityDescriptor;
    int attributes, priority, defaultPriority, startTime, untilTime, status, jobs, averagePpm;
} PrinterInfo2;

int GetDefaultPrinter(char *buffer, int *size)
{
    cups_dest_t *dest = cupsGetNamedDest(CUPS_HTTP_DEFAULT, NULL, NULL);
    int needed, ok;
    if (dest == NULL)
        return 0;
    needed = (int)strlen(dest->name) + 1;
    ok = buffer != NULL && *size >= needed;
    if (ok)
        memcpy(buffer, dest->name, needed);
    *size = needed;
    cupsFreeDests(1, dest);
    return ok;
}

int OpenPrinter(const char *name, void **handle, void *defaults)
{
    cups_dest_t *dest = name ? cupsGetNamedDest(CUPS_HTTP_DEFAULT, name, NULL) : NULL;
    (void)defaults;
    if (dest == NULL)
        return 0;
    cupsFreeDests(1, dest);
    *handle = strdup(name);
    return 1;
}

int ClosePrinter(void *handle)
{
    free(handle);
    return 1;
}

/* Copies value into the string area at *next and returns where it went. */
static char *place(const char *value, char **next)
{
    char *at = *next;
    if (value == NULL)
        return NULL;
    strcpy(at, value);
    *next += strlen(value) + 1;
    return at;
}

int GetPrinter(void *handle, int level, void *buffer, int size, int *needed)
{
    static const char *keys[] = { "device-uri", "printer-make-and-model", "printer-info", "printer-location" };
    cups_dest_t *dest;
    const char *values[4];
    int i, total = (int)sizeof(PrinterInfo2);
    PrinterInfo2 *info = buffer;
    char *next;

    if (handle == NULL || level != 2)
        return 0;
    dest = cupsGetNamedDest(CUPS_HTTP_DEFAULT, handle, NULL);
    if (dest == NULL)
        return 0;
    total += (int)strlen(dest->name) + 1;
    for (i = 0; i < 4; i++) {
        values[i] = cupsGetOption(keys[i], dest->num_options, dest->options);
        if (values[i] != NULL)
            total += (int)strlen(values[i]) + 1;
    }
    *needed = total;
    if (buffer == NULL || size < total) {
        cupsFreeDests(1, dest);
        return 0;
    }

    memset(info, 0, sizeof(PrinterInfo2));
    next = (char *)buffer + sizeof(PrinterInfo2);
    info->printerName = place(dest->name, &next);
    info->portName = place(values[0], &next);
    info->driverName = place(values[1], &next);
    info->comment = place(values[2], &next);
    info->location = place(values[3], &next);
    /* printer-state: 3 idle, 4 processing, 5 stopped. */
    switch (atoi(cupsGetOption("printer-state", dest->num_options, dest->options) ?: "3")) {
    case 4: info->status = 0x400; break;  /* PRINTER_STATUS_PRINTING */
    case 5: info->status = 0x1; break;    /* PRINTER_STATUS_PAUSED */
    }
    cupsFreeDests(1, dest);
    return 1;
}
