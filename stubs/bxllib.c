/*
 * Stand-in for the label printer and its native library (BXLLIB_x64.dll / BXLLIB_x86.dll), which
 * can't be had here. Built twice, as libBXLLIB_x64.so and libBXLLIB_x86.so, each with its own
 * LIBNAME and state. It exports the 33 entry points that PrinterLibX64 and BxlPrinterLibrary
 * import; it draws and prints nothing, but writes what the printer would receive to a file.
 *
 * BXLLIB_PRINTERS  the installed printers, comma-separated
 * BXLLIB_SPOOL     the folder of the printers' files (the current folder when unset)
 * BXLLIB_DPI       the printers' resolution (203 when unset)
 *
 * Every call that needs a connection appends one line "<entry point> <arguments>" to <printer>.prn,
 * arguments comma-separated as received (Booleans 0/1, UTF-16 strings as UTF-8); without a
 * connection it fails and writes nothing. PrintDirect and WriteBuffer write their data raw.
 * While the debug log is on, each call is also appended to <LIBNAME>.log; while message boxes are
 * on, a failing call says why on standard error.
 */
#define _GNU_SOURCE
#include <iconv.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define VERSION "1.0"

static FILE *printer;    /* the connected printer's .prn file */
static int showMsgBox, debugLog;
static char *line;       /* the current call, as "<entry point> <arguments>" */

static FILE *spool(const char *name, const char *ext)
{
    const char *dir = getenv("BXLLIB_SPOOL");
    char *path;
    FILE *file;
    if (asprintf(&path, "%s/%s%s", dir && *dir ? dir : ".", name, ext) < 0) return NULL;
    file = fopen(path, "ab");
    free(path);
    return file;
}

/* Makes the call's line, and logs it while the debug log is on. */
static void note(const char *entry, const char *fmt, ...)
{
    va_list ap;
    char *args = NULL;
    FILE *log;
    va_start(ap, fmt);
    if (vasprintf(&args, fmt, ap) < 0) args = NULL;
    va_end(ap);
    free(line);
    if (asprintf(&line, args && *args ? "%s %s" : "%s", entry, args) < 0) line = NULL;
    free(args);
    if (debugLog && (log = spool(LIBNAME, ".log"))) {
        fprintf(log, "%s\n", line);
        fclose(log);
    }
}

/* The stand-in's message box. */
static int fail(const char *why)
{
    if (showMsgBox) fprintf(stderr, "%s: %s: %s\n", LIBNAME, line, why);
    return 0;
}

static int raw(const char *data, size_t length)
{
    if (!printer) return fail("no printer is connected");
    fwrite(data, 1, length, printer);
    fflush(printer);
    return 1;
}

/* Sends the call's line to the connected printer. */
static int send(void)
{
    return raw(line, strlen(line)) && raw("\n", 1);
}

/* A UTF-16 string as UTF-8; the result lives until eight more have been made. */
static const char *utf8(const uint16_t *text)
{
    static char *made[8];
    static int next;
    size_t length = 0, room;
    char *in = (char *)text, *out;
    iconv_t cd = iconv_open("UTF-8", "UTF-16LE");
    while (text[length]) length++;
    room = 3 * length + 1;
    free(made[next]);
    out = made[next] = malloc(room);
    length *= 2;
    iconv(cd, &in, &length, &out, &room);
    iconv_close(cd);
    *out = 0;
    out = made[next];
    next = (next + 1) % 8;
    return out;
}

static int installed(const char *name)
{
    const char *p = getenv("BXLLIB_PRINTERS");
    size_t length = name ? strlen(name) : 0;
    if (!p || !length) return 0;
    for (;;) {
        if (!strncmp(p, name, length) && (p[length] == ',' || !p[length])) return 1;
        if (!(p = strchr(p, ','))) return 0;
        p++;
    }
}

static int bitmap(const char *filename)
{
    FILE *file = fopen(filename, "rb");
    if (!file) return fail("the bitmap file can't be opened");
    fclose(file);
    return 1;
}

int ConnectPrinter(const char *name)
{
    note("ConnectPrinter", "%s", name);
    if (!installed(name)) return fail("the printer is not installed");
    if (printer) fclose(printer);
    printer = spool(name, ".prn");
    return printer ? 1 : fail("the printer's file can't be opened");
}

int DisconnectPrinter(void)
{
    note("DisconnectPrinter", "");
    if (!printer) return fail("no printer is connected");
    fclose(printer);
    printer = NULL;
    return 1;
}

int StartLabel(void)
{
    note("StartLabel", "");
    return send();
}

void EndLabel(void)
{
    note("EndLabel", "");
    send();
}

int GetSELTETEC_PrinterList(char *installedPrinters)
{
    const char *list = getenv("BXLLIB_PRINTERS");
    int count = 0;
    note("GetSELTETEC_PrinterList", "");
    strcpy(installedPrinters, list ? list : "");
    if (list && *list)
        for (count = 1; (list = strchr(list, ',')); list++) count++;
    return count;
}

int GetDllVersion(char *version)
{
    note("GetDllVersion", "");
    strcpy(version, LIBNAME " " VERSION);
    return 1;
}

int GetPrinterResolution(void)
{
    const char *dpi = getenv("BXLLIB_DPI");
    note("GetPrinterResolution", "");
    if (!send()) return 0;
    return dpi && *dpi ? atoi(dpi) : 203;
}

int Print1DBarcode(int x, int y, int type, int narrowBar, int wideBar, int height, int rotation, int hri, const char *data)
{
    note("Print1DBarcode", "%d,%d,%d,%d,%d,%d,%d,%d,%s", x, y, type, narrowBar, wideBar, height, rotation, hri, data);
    return send();
}

int PrintDeviceFont(int x, int y, int font, int horizontalMulti, int verticalMulti, int rotation, int bold, const char *text)
{
    note("PrintDeviceFont", "%d,%d,%d,%d,%d,%d,%d,%s", x, y, font, horizontalMulti, verticalMulti, rotation, bold, text);
    return send();
}

int PrintDeviceFontW(int x, int y, int font, int horizontalMulti, int verticalMulti, int rotation, int bold, const uint16_t *text, int codePage)
{
    note("PrintDeviceFontW", "%d,%d,%d,%d,%d,%d,%d,%s,%d", x, y, font, horizontalMulti, verticalMulti, rotation, bold, utf8(text), codePage);
    return send();
}

int SetConfigOfPrinter(int speed, int density, int orientation, int autoCut, int cuttingPeriod, int backFeeding)
{
    note("SetConfigOfPrinter", "%d,%d,%d,%d,%d,%d", speed, density, orientation, autoCut, cuttingPeriod, backFeeding);
    return send();
}

int Prints(int labelSet, int copiesOfEachLabel)
{
    note("Prints", "%d,%d", labelSet, copiesOfEachLabel);
    return send();
}

int SetPaper(int horizontalMargin, int verticalMargin, int width, int length, int mediaType, int offset, int gapOrBlackLine)
{
    note("SetPaper", "%d,%d,%d,%d,%d,%d,%d", horizontalMargin, verticalMargin, width, length, mediaType, offset, gapOrBlackLine);
    return send();
}

int ClearBuffer(void)
{
    note("ClearBuffer", "");
    return send();
}

int PrintBlock(int startX, int startY, int endX, int endY, int option, int thickness)
{
    note("PrintBlock", "%d,%d,%d,%d,%d,%d", startX, startY, endX, endY, option, thickness);
    return send();
}

int PrintCircle(int x, int y, int diameter, int multi)
{
    note("PrintCircle", "%d,%d,%d,%d", x, y, diameter, multi);
    return send();
}

int PrintDirect(const char *data, int addCrLf)
{
    note("PrintDirect", "%s,%d", data, addCrLf);
    return raw(data, strlen(data)) && (!addCrLf || raw("\r\n", 2));
}

int WriteBuffer(const char *data, int length)
{
    note("WriteBuffer", "%s,%d", data, length);
    return raw(data, length);
}

#define TRUEFONT(entry, string, convert) \
int entry(int x, int y, const string *font, int size, int rotation, int italic, int bold, int underline, const string *text, int compression) \
{ \
    note(#entry, "%d,%d,%s,%d,%d,%d,%d,%d,%s,%d", x, y, convert(font), size, rotation, italic, bold, underline, convert(text), compression); \
    return send(); \
}
#define AS_IS(s) (s)
TRUEFONT(PrintTrueFont, char, AS_IS)
TRUEFONT(PrintTrueFontW, uint16_t, utf8)
TRUEFONT(PrintTrueFontLib, char, AS_IS)
TRUEFONT(PrintTrueFontLibW, uint16_t, utf8)

#define TRUEFONT_ALIGN(entry, string, convert) \
int entry(int x, int y, const string *font, int size, int rotation, int italic, int bold, int underline, const string *text, int printWidth, int alignment, int compression) \
{ \
    note(#entry, "%d,%d,%s,%d,%d,%d,%d,%d,%s,%d,%d,%d", x, y, convert(font), size, rotation, italic, bold, underline, convert(text), printWidth, alignment, compression); \
    return send(); \
}
TRUEFONT_ALIGN(PrintTrueFontLibWithAlign, char, AS_IS)
TRUEFONT_ALIGN(PrintTrueFontLibWithAlignW, uint16_t, utf8)

int PrintVectorFont(int x, int y, const char *fontSelection, int width, int height, const char *charSpacing, int bold, int reverse, int textStyle, int rotation, const char *alignment, int direction, const char *data)
{
    note("PrintVectorFont", "%d,%d,%s,%d,%d,%s,%d,%d,%d,%d,%s,%d,%s", x, y, fontSelection, width, height, charSpacing, bold, reverse, textStyle, rotation, alignment, direction, data);
    return send();
}

int PrintVectorFontW(int x, int y, const uint16_t *fontSelection, int width, int height, const uint16_t *charSpacing, int bold, int reverse, int textStyle, int rotation, const uint16_t *alignment, int direction, const uint16_t *data, int codePage)
{
    note("PrintVectorFontW", "%d,%d,%s,%d,%d,%s,%d,%d,%d,%d,%s,%d,%s,%d", x, y, utf8(fontSelection), width, height, utf8(charSpacing), bold, reverse, textStyle, rotation, utf8(alignment), direction, utf8(data), codePage);
    return send();
}

int PrintQRCode(int x, int y, int model, int eccLevel, int size, int rotation, const char *data)
{
    note("PrintQRCode", "%d,%d,%d,%d,%d,%d,%s", x, y, model, eccLevel, size, rotation, data);
    return send();
}

int PrintImageLib(int x, int y, const char *filename, int dither, int compression)
{
    note("PrintImageLib", "%d,%d,%s,%d,%d", x, y, filename, dither, compression);
    return (!printer || bitmap(filename)) && send();
}

int PrintImageLibW(int x, int y, const uint16_t *filename, int dither, int compression)
{
    const char *name = utf8(filename);
    note("PrintImageLibW", "%d,%d,%s,%d,%d", x, y, name, dither, compression);
    return (!printer || bitmap(name)) && send();
}

int PrintImageLibWithSize(int x, int y, int width, int height, const char *filename, int dither, int compression)
{
    note("PrintImageLibWithSize", "%d,%d,%d,%d,%s,%d,%d", x, y, width, height, filename, dither, compression);
    return (!printer || bitmap(filename)) && send();
}

int SetShowMsgBox(int show)
{
    showMsgBox = show;
    note("SetShowMsgBox", "%d", show);
    return 1;
}

void DEBUGLOG_ON(void)
{
    debugLog = 1;
    note("DEBUGLOG_ON", "");
}

void DEBUGLOG_OFF(void)
{
    note("DEBUGLOG_OFF", "");
    debugLog = 0;
}
