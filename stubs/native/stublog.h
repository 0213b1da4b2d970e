/* Shared by the native stand-ins: appends one line to the log named by NATIVE_STUB_LOG,
   or to native-stubs.log in the working folder when that is not set. */
#ifndef STUBLOG_H
#define STUBLOG_H
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>

static void stub_log(const char *fmt, ...)
{
    const char *name = getenv("NATIVE_STUB_LOG");
    FILE *f = fopen(name && *name ? name : "native-stubs.log", "a");
    if (!f)
        return;
    va_list args;
    va_start(args, fmt);
    vfprintf(f, fmt, args);
    va_end(args);
    fputc('\n', f);
    fclose(f);
}
#endif
