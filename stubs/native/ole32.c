/* Stand-in for the Windows CoCreateInstance (ole32.dll), which Mono calls to create a [ComImport]
 * class. It knows one class, the host's error dialog (ErrorDialogClass): a plain stand-in object
 * whose vtable holds IUnknown's three methods, then IErrorDialog's in their declared order. It keeps
 * the appended text, writes it to stderr when made visible, empties it on Clear, and Hide makes it
 * invisible. Any other class answers class-not-registered. Strings come as BSTR (UTF-16). */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef int32_t HRESULT;
typedef struct { uint32_t d1; uint16_t d2, d3; uint8_t d4[8]; } GUID;

#define S_OK 0
#define E_NOINTERFACE ((HRESULT)0x80004002)
#define E_OUTOFMEMORY ((HRESULT)0x8007000E)
#define REGDB_E_CLASSNOTREG ((HRESULT)0x80040154)

static const GUID IID_IUnknown = { 0x00000000, 0x0000, 0x0000, { 0xC0, 0, 0, 0, 0, 0, 0, 0x46 } };
static const GUID IID_IErrorDialog = { 0x546F3CE0, 0xFC9F, 0x4CF4, { 0x90, 0x93, 0x86, 0xB7, 0x1A, 0xB6, 0x61, 0xDE } };
static const GUID CLSID_ErrorDialog = { 0x40ACCBDA, 0x720A, 0x4B17, { 0x98, 0x0B, 0xB1, 0x73, 0xF7, 0x91, 0x95, 0x8E } };

typedef struct ErrorDialog ErrorDialog;

typedef struct {
    HRESULT (*QueryInterface)(ErrorDialog *self, const GUID *riid, void **object);
    uint32_t (*AddRef)(ErrorDialog *self);
    uint32_t (*Release)(ErrorDialog *self);
    HRESULT (*Clear)(ErrorDialog *self);
    HRESULT (*Hide)(ErrorDialog *self);
    HRESULT (*AppendErrorText)(ErrorDialog *self, const uint16_t *text);
    HRESULT (*get_Visible)(ErrorDialog *self, int16_t *visible);
    HRESULT (*put_Visible)(ErrorDialog *self, int16_t visible);
} ErrorDialogVtbl;

struct ErrorDialog {
    const ErrorDialogVtbl *vtbl;
    uint32_t references;
    int16_t visible; /* VARIANT_BOOL: -1 true, 0 false */
    char *text;      /* UTF-8 */
    size_t length;
};

static HRESULT QueryInterface(ErrorDialog *self, const GUID *riid, void **object)
{
    if (memcmp(riid, &IID_IUnknown, sizeof(GUID)) != 0 && memcmp(riid, &IID_IErrorDialog, sizeof(GUID)) != 0) {
        *object = NULL;
        return E_NOINTERFACE;
    }
    self->references++;
    *object = self;
    return S_OK;
}

static uint32_t AddRef(ErrorDialog *self)
{
    return ++self->references;
}

static uint32_t Release(ErrorDialog *self)
{
    uint32_t left = --self->references;
    if (left == 0) {
        free(self->text);
        free(self);
    }
    return left;
}

static HRESULT Clear(ErrorDialog *self)
{
    self->length = 0;
    return S_OK;
}

static HRESULT Hide(ErrorDialog *self)
{
    self->visible = 0;
    return S_OK;
}

/* Appends the UTF-16 text as UTF-8; a null BSTR is empty text. */
static HRESULT AppendErrorText(ErrorDialog *self, const uint16_t *text)
{
    size_t units = 0;
    while (text != NULL && text[units] != 0)
        units++;
    char *grown = realloc(self->text, self->length + units * 3 + 1);
    if (grown == NULL)
        return E_OUTOFMEMORY;
    self->text = grown;
    for (size_t i = 0; i < units; i++) {
        uint32_t c = text[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < units && text[i + 1] >= 0xDC00 && text[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (text[++i] - 0xDC00);
        if (c < 0x80) {
            grown[self->length++] = (char)c;
        } else if (c < 0x800) {
            grown[self->length++] = (char)(0xC0 | c >> 6);
            grown[self->length++] = (char)(0x80 | (c & 0x3F));
        } else if (c < 0x10000) {
            grown[self->length++] = (char)(0xE0 | c >> 12);
            grown[self->length++] = (char)(0x80 | (c >> 6 & 0x3F));
            grown[self->length++] = (char)(0x80 | (c & 0x3F));
        } else {
            grown[self->length++] = (char)(0xF0 | c >> 18);
            grown[self->length++] = (char)(0x80 | (c >> 12 & 0x3F));
            grown[self->length++] = (char)(0x80 | (c >> 6 & 0x3F));
            grown[self->length++] = (char)(0x80 | (c & 0x3F));
        }
    }
    grown[self->length] = '\0';
    return S_OK;
}

static HRESULT get_Visible(ErrorDialog *self, int16_t *visible)
{
    *visible = self->visible;
    return S_OK;
}

static HRESULT put_Visible(ErrorDialog *self, int16_t visible)
{
    self->visible = visible ? -1 : 0;
    if (visible) {
        fprintf(stderr, "%.*s\n", (int)self->length, self->text != NULL ? self->text : "");
        fflush(stderr);
    }
    return S_OK;
}

static const ErrorDialogVtbl errorDialogVtbl = {
    QueryInterface, AddRef, Release, Clear, Hide, AppendErrorText, get_Visible, put_Visible
};

HRESULT CoCreateInstance(const GUID *rclsid, void *outer, uint32_t context, const GUID *riid, void **object)
{
    ErrorDialog *dialog;
    HRESULT result;

    *object = NULL;
    if (memcmp(rclsid, &CLSID_ErrorDialog, sizeof(GUID)) != 0)
        return REGDB_E_CLASSNOTREG;
    dialog = calloc(1, sizeof *dialog);
    if (dialog == NULL)
        return E_OUTOFMEMORY;
    dialog->vtbl = &errorDialogVtbl;
    result = QueryInterface(dialog, riid, object);
    if (result != S_OK)
        free(dialog);
    return result;
}
