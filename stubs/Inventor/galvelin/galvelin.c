/* Stand-in for galvelin.dll, the engine manager that 001_InventorServerChecker's GalveLin wrapper calls
   (GalveLin/Internal/GalveLinWrapper.cs): only the entry points that the checker calls. It knows one engine,
   the Inventor server stand-in (stubs/Inventor), reported as installed in the folder that holds this library
   when the stand-in's assembly is there. Every call returns 0 on success; results come back through out
   parameters; errors are kept per instance for galvelin_getlasterror. Built by stubs/Inventor/Inventor.csproj. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

/* GalveLin's eEngineType and eEngineStatus (InventorServerChecker/GalveLin/Enums.cs) */
#define ENGINE_TYPE_INVENTORSERVER 1
#define ENGINE_STATUS_NOTINSTALLED 0
#define ENGINE_STATUS_INSTALLED 1
/* The stand-in server's version (InventorServerStandIn.MajorVersion in stubs/Inventor/Application.cs) */
#define STANDIN_MAJOR 30
#define STANDIN_MINOR 0
#define STANDIN_ASSEMBLY "Autodesk.Inventor.Interop.dll"

#define ERR_INVALID_HANDLE 1
#define ERR_INVALID_PARAM 2
#define ERR_BUFFER_TOO_SMALL 3
#define ERR_FILE 4

typedef struct {
    int refs;
    int is_engine;
    int type, status;
    uint32_t major, minor;
    char location[4096];
    char error[512];
} instance;

static char global_error[512];

static instance *new_instance(int is_engine)
{
    instance *p = calloc(1, sizeof(instance));
    p->refs = 1;
    p->is_engine = is_engine;
    return p;
}

static int fail(instance *p, int code, const char *msg)
{
    snprintf(p ? p->error : global_error, sizeof global_error, "%s", msg);
    return code;
}

/* The folder of this library, where the stand-in engine lives when its assembly is beside it. */
static int installed_location(char *out, size_t size)
{
    Dl_info info;
    char path[4096];
    if (!dladdr((void *)installed_location, &info) || !info.dli_fname) return 0;
    snprintf(out, size, "%s", info.dli_fname);
    char *slash = strrchr(out, '/');
    if (slash) *slash = 0; else snprintf(out, size, ".");
    snprintf(path, sizeof path, "%s/%s", out, STANDIN_ASSEMBLY);
    return access(path, R_OK) == 0;
}

/* Describes the engine of the given type and major version: installed when this machine has it. */
static instance *make_engine(int type, uint32_t major, uint32_t minor)
{
    instance *e = new_instance(1);
    char location[4096];
    e->type = type;
    e->major = major;
    e->minor = minor;
    e->status = ENGINE_STATUS_NOTINSTALLED;
    if (type == ENGINE_TYPE_INVENTORSERVER && major == STANDIN_MAJOR && minor <= STANDIN_MINOR &&
        installed_location(location, sizeof location)) {
        e->status = ENGINE_STATUS_INSTALLED;
        snprintf(e->location, sizeof e->location, "%s", location);
    }
    return e;
}

int galvelin_getenginemanager(const char *product, const char *release, const char *language, instance **out)
{
    if (!product || !release || !language || !out) return fail(NULL, ERR_INVALID_PARAM, "invalid parameter");
    *out = new_instance(0);
    return 0;
}

int galvelin_enginemanager_constructrequiredengine(instance *m, int type, uint32_t major, instance **out)
{
    if (!m || m->is_engine) return fail(NULL, ERR_INVALID_HANDLE, "invalid handle");
    if (!out) return fail(m, ERR_INVALID_PARAM, "invalid parameter");
    *out = make_engine(type, major, 0);
    return 0;
}

/* Reads the version a document was saved with (the stand-in's file format: a line "Version=MAJOR.MINOR")
   and describes the engine of that version, which can open it. */
int galvelin_enginemanager_queryrequiredengine(instance *m, const char *file, instance **out)
{
    char line[1024], msg[512];
    unsigned major = 0, minor = 0;
    int found = 0;
    if (!m || m->is_engine) return fail(NULL, ERR_INVALID_HANDLE, "invalid handle");
    if (!file || !out) return fail(m, ERR_INVALID_PARAM, "invalid parameter");
    FILE *f = fopen(file, "r");
    if (!f) {
        snprintf(msg, sizeof msg, "cannot read %s", file);
        return fail(m, ERR_FILE, msg);
    }
    while (!found && fgets(line, sizeof line, f))
        found = sscanf(line, "Version=%u.%u", &major, &minor) >= 1;
    fclose(f);
    if (!found) {
        snprintf(msg, sizeof msg, "%s holds no document version", file);
        return fail(m, ERR_FILE, msg);
    }
    *out = make_engine(ENGINE_TYPE_INVENTORSERVER, major, minor);
    return 0;
}

int galvelin_engineinformation_querystatus(instance *e, int *status)
{
    if (!e || !e->is_engine) return fail(NULL, ERR_INVALID_HANDLE, "invalid handle");
    if (!status) return fail(e, ERR_INVALID_PARAM, "invalid parameter");
    *status = e->status;
    return 0;
}

int galvelin_engineinformation_querylocation(instance *e, uint32_t size, uint32_t *needed, char *data)
{
    if (!e || !e->is_engine) return fail(NULL, ERR_INVALID_HANDLE, "invalid handle");
    uint32_t n = (uint32_t)strlen(e->location) + 1;
    if (needed) *needed = n;
    if (!data) return 0;
    if (size < n) return fail(e, ERR_BUFFER_TOO_SMALL, "buffer too small");
    memcpy(data, e->location, n);
    return 0;
}

int galvelin_getlasterror(instance *p, uint32_t size, uint32_t *needed, char *data, uint8_t *has_error)
{
    const char *error = p ? p->error : global_error;
    uint32_t n = (uint32_t)strlen(error) + 1;
    if (needed) *needed = n;
    if (has_error) *has_error = error[0] != 0;
    if (data && size >= n) memcpy(data, error, n);
    return 0;
}

int galvelin_releaseinstance(instance *p)
{
    if (!p) return fail(NULL, ERR_INVALID_HANDLE, "invalid handle");
    if (--p->refs == 0) free(p);
    return 0;
}
