/* Stand-in for the Windows StormLibGee.dll (see src/StormImports.vb): its five calls, with the
 * same signatures, over Debian's StormLib (libstorm-dev). Handles are Int32 indexes into a table
 * here; local paths get slashes for backslashes and are matched without regard to case, as on
 * Windows; names inside the archive are passed unchanged. SFileAddFile returns 0 or the error
 * code; the other calls return nonzero on success. Old StormLib flag values are mapped to
 * today's, and Linux error codes back to the Windows codes of src/StormConst.vb.
 * libstorm is loaded with dlopen(RTLD_DEEPBIND) because it exports (and calls itself) some of
 * the same names as this library. libstorm 9.22 calls close(0) after a failed open of a local file,
 * which takes stdin from Mono (it aborts on its next file open), so no missing local file is
 * passed to it: archives are checked first, and a new archive starts as an empty file. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <dirent.h>
#include <errno.h>
#include <limits.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>
#define SFileOpenArchive Storm_SFileOpenArchive
#define SFileCloseArchive Storm_SFileCloseArchive
#define SFileExtractFile Storm_SFileExtractFile
#define SFileAddFile Storm_SFileAddFile
#include <StormLib.h>
#undef SFileOpenArchive
#undef SFileCloseArchive
#undef SFileExtractFile
#undef SFileAddFile

#define OLD_OPEN_NO_LISTFILE 1           /* old SFileOpenArchive flags */
#define OLD_OPEN_NO_ATTRIBUTES 2
#define OLD_CREATE_ARCHIVE_V2 0x10000    /* old SFileCreateArchiveEx flags beside the disposition */
#define OLD_CREATE_ATTRIBUTES 0x100000
enum { CREATE_NEW = 1, CREATE_ALWAYS, OPEN_EXISTING, OPEN_ALWAYS };

static __typeof__(Storm_SFileOpenArchive) *pOpen;
static __typeof__(Storm_SFileCloseArchive) *pClose;
static __typeof__(Storm_SFileExtractFile) *pExtract;
static __typeof__(Storm_SFileAddFile) *pAdd;
static __typeof__(SFileCreateArchive) *pCreate;
static __typeof__(GetLastError) *pError;
static HANDLE table[256];                /* handle n is table[n]; 0 is no handle */

static int load(void) {
    static void *lib;
    if (!lib && !(lib = dlopen("libstorm.so.9", RTLD_NOW | RTLD_LOCAL | RTLD_DEEPBIND))
             && !(lib = dlopen("libstorm.so", RTLD_NOW | RTLD_LOCAL | RTLD_DEEPBIND))) return 0;
    pOpen = dlsym(lib, "SFileOpenArchive"); pClose = dlsym(lib, "SFileCloseArchive");
    pExtract = dlsym(lib, "SFileExtractFile"); pAdd = dlsym(lib, "SFileAddFile");
    pCreate = dlsym(lib, "SFileCreateArchive"); pError = dlsym(lib, "GetLastError");
    return pOpen && pClose && pExtract && pAdd && pCreate && pError;
}

/* Linux codes (StormPort.h) back to the Windows codes the program names. */
static int32_t winerr(DWORD code) {
    switch (code) {
    case 0: return ERROR_CAN_NOT_COMPLETE;   /* failed without a code: still nonzero */
    case EPERM: case EACCES: return 5;       case EBADF: return 6;
    case ENOMEM: return 8;                   case ENOTSUP: return 50;
    case EINVAL: return 87;                  case ENOSPC: return 112;
    case EEXIST: return 183;                 case ENOBUFS: return 122;
    case ERROR_BAD_FORMAT: return 11;        case ERROR_NO_MORE_FILES: return 18;
    case ERROR_HANDLE_EOF: return 38;        case ERROR_FILE_CORRUPT: return 1392;
    default: return (int32_t)code;           /* ENOENT = 2, 1003 and 10000+ are the same */
    }
}

/* Backslashes to slashes; each part that does not exist as written takes the case found on disk. */
static const char *local(const char *in, char *out) {
    char buf[PATH_MAX], *save, *part;
    size_t n = 0;
    snprintf(buf, sizeof buf, "%s", in);
    for (char *p = buf; *p; p++) if (*p == '\\') *p = '/';
    if (buf[0] == '/') out[n++] = '/';
    out[n] = 0;
    for (part = strtok_r(buf, "/", &save); part; part = strtok_r(NULL, "/", &save)) {
        snprintf(out + n, PATH_MAX - n, "%s", part);
        if (access(out, F_OK) != 0) {
            DIR *d; struct dirent *e = NULL;
            out[n] = 0;
            if ((d = opendir(n ? out : "."))) while ((e = readdir(d)) && strcasecmp(e->d_name, part)) ;
            snprintf(out + n, PATH_MAX - n, "%s", e ? e->d_name : part);
            if (d) closedir(d);
        }
        n = strlen(out);
        if (n < PATH_MAX - 1) out[n++] = '/', out[n] = 0;
    }
    if (n > 1 && out[n - 1] == '/') out[--n] = 0;
    return out;
}

static int32_t keep(HANDLE h, int32_t *phMPQ) {
    for (int i = 1; i < 256; i++)
        if (!table[i]) { table[i] = h; *phMPQ = i; return 1; }
    pClose(h); *phMPQ = 0; return 0;
}

static HANDLE find(int32_t h) { return h > 0 && h < 256 ? table[h] : NULL; }

int32_t SFileOpenArchive(const char *szMpqName, int32_t dwPriority, int32_t dwFlags, int32_t *phMPQ) {
    char path[PATH_MAX]; HANDLE h;
    DWORD flags = (dwFlags & OLD_OPEN_NO_LISTFILE ? MPQ_OPEN_NO_LISTFILE : 0)
                | (dwFlags & OLD_OPEN_NO_ATTRIBUTES ? MPQ_OPEN_NO_ATTRIBUTES : 0);
    *phMPQ = 0;
    if (!load()) return 0;
    if (access(local(szMpqName, path), F_OK) != 0) return 0;
    if (!pOpen(path, dwPriority, flags, &h) && !pOpen(path, dwPriority, flags | MPQ_OPEN_READ_ONLY, &h)) return 0;
    return keep(h, phMPQ);
}

int32_t SFileCloseArchive(int32_t hMPQ) {
    HANDLE h = find(hMPQ);
    if (!h) return 0;
    table[hMPQ] = NULL;
    return pClose(h) ? 1 : 0;
}

int32_t SFileExtractFile(int32_t hMpq, const char *szToExtract, const char *szExtracted) {
    char path[PATH_MAX]; HANDLE h = find(hMpq);
    return h && pExtract(h, szToExtract, local(szExtracted, path), SFILE_OPEN_FROM_MPQ) ? 1 : 0;
}

int32_t SFileCreateArchiveEx(const char *szMpqName, int32_t dwCreationDisposition, int32_t dwHashTableSize, int32_t *phMPQ) {
    char path[PATH_MAX]; HANDLE h; FILE *f;
    int how = dwCreationDisposition & 0xFFFF, exists;
    DWORD flags = MPQ_CREATE_LISTFILE
                | (dwCreationDisposition & OLD_CREATE_ARCHIVE_V2 ? MPQ_CREATE_ARCHIVE_V2 : 0)
                | (dwCreationDisposition & OLD_CREATE_ATTRIBUTES ? MPQ_CREATE_ATTRIBUTES : 0);
    *phMPQ = 0;
    if (!load()) return 0;
    exists = access(local(szMpqName, path), F_OK) == 0;
    if (exists && (how == OPEN_EXISTING || how == OPEN_ALWAYS))
        return pOpen(path, 0, 0, &h) ? keep(h, phMPQ) : 0;
    if ((exists && how == CREATE_NEW) || (!exists && how == OPEN_EXISTING)) return 0;
    if (exists && how == CREATE_ALWAYS) unlink(path);
    if (!(f = fopen(path, "wb"))) return 0;
    fclose(f);
    return pCreate(path, flags, dwHashTableSize, &h) ? keep(h, phMPQ) : 0;
}

int32_t SFileAddFile(int32_t hMPQ, const char *szFileName, const char *szArchivedName, int32_t dwFlags) {
    char path[PATH_MAX]; HANDLE h = find(hMPQ);
    FILE *f;
    if (!h) return 6;   /* ERROR_INVALID_HANDLE */
    /* libstorm 9.22 loses the archive's tables at close after an add of an unreadable local file */
    if (!(f = fopen(local(szFileName, path), "rb"))) return winerr(errno);
    fclose(f);
    /* MPQ_FILE_* add flags (IMPLODE, COMPRESS, ENCRYPTED, FIXSEED, REPLACEEXISTING ...) keep their values. */
    return pAdd(h, path, szArchivedName, (DWORD)dwFlags) ? 0 : winerr(pError());
}
