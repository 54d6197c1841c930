/* Stand-in for the Windows DLLs that the program calls (advapi32.dll, wininet.dll, user32.dll),
   which can't be had on Linux. Built by the README's commands into libadvapi32.so, libwininet.so
   and libuser32.so beside the exe.
   - Credentials: kept in a file, FH_CREDENTIALS or else ~/.freelancehunt-credentials, one line a
     credential: the target name and the blob, both in hex. A missing target fails with error 1168.
   - InternetCheckConnectionA: true when a TCP connection to the URL's host and port is accepted.
   - InternetAttemptConnect and ShowWindow: plain stand-ins that report success. */
#include <errno.h>
#include <netdb.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/socket.h>

typedef struct {
    uint32_t Flags, Type;
    uint16_t *TargetName, *Comment;
    uint64_t LastWritten;
    uint32_t CredentialBlobSize;
    unsigned char *CredentialBlob;
    uint32_t Persist, AttributeCount;
    void *Attributes;
    uint16_t *TargetAlias, *UserName;
} CREDENTIALW;

#define ERROR_NOT_FOUND 1168

static void store_path(char *path, size_t n) {
    const char *p = getenv("FH_CREDENTIALS");
    if (p && *p) snprintf(path, n, "%s", p);
    else snprintf(path, n, "%s/.freelancehunt-credentials", getenv("HOME") ? getenv("HOME") : ".");
}

static size_t wlen(const uint16_t *s) { size_t n = 0; while (s && s[n]) n++; return n; }

static void hex(const unsigned char *b, size_t n, char *out) {
    for (size_t i = 0; i < n; i++) sprintf(out + 2 * i, "%02x", b[i]);
    out[2 * n] = 0;
}

/* Copies every line but the target's into a new store, then adds newline if given.
   Returns whether the target was there. */
static int rewrite(const char *key, const char *newline) {
    char path[4096], tmp[4200], line[65536];
    int found = 0;
    size_t k = strlen(key);
    store_path(path, sizeof path);
    snprintf(tmp, sizeof tmp, "%s.tmp", path);
    FILE *in = fopen(path, "r"), *out = fopen(tmp, "w");
    if (!out) { if (in) fclose(in); return 0; }
    while (in && fgets(line, sizeof line, in)) {
        if (strncmp(line, key, k) == 0 && line[k] == ' ') found = 1;
        else fputs(line, out);
    }
    if (in) fclose(in);
    if (newline) fputs(newline, out);
    fclose(out);
    rename(tmp, path);
    return found;
}

static char *target_key(const uint16_t *target) {
    size_t n = wlen(target) * 2;
    char *key = malloc(2 * n + 1);
    hex((const unsigned char *)target, n, key);
    return key;
}

int CredWriteW(CREDENTIALW *c, uint32_t flags) {
    (void)flags;
    char *key = target_key(c->TargetName);
    char *line = malloc(strlen(key) + 2 * c->CredentialBlobSize + 3);
    sprintf(line, "%s ", key);
    hex(c->CredentialBlob, c->CredentialBlobSize, line + strlen(line));
    strcat(line, "\n");
    rewrite(key, line);
    free(line); free(key);
    return 1;
}

int CredReadW(const uint16_t *target, uint32_t type, uint32_t flags, CREDENTIALW **out) {
    (void)type; (void)flags;
    char *key = target_key(target), path[4096], line[65536];
    char *blob = NULL;
    store_path(path, sizeof path);
    FILE *in = fopen(path, "r");
    while (in && !blob && fgets(line, sizeof line, in)) {
        size_t k = strlen(key);
        if (strncmp(line, key, k) == 0 && line[k] == ' ') {
            blob = line + k + 1;
            blob[strcspn(blob, "\n")] = 0;
        }
    }
    if (in) fclose(in);
    if (!blob) { free(key); *out = NULL; errno = ERROR_NOT_FOUND; return 0; }
    size_t size = strlen(blob) / 2, tn = wlen(target) + 1;
    CREDENTIALW *c = calloc(1, sizeof *c + size + tn * 2);
    c->Type = 1;
    c->CredentialBlobSize = (uint32_t)size;
    c->CredentialBlob = (unsigned char *)(c + 1);
    for (size_t i = 0; i < size; i++) sscanf(blob + 2 * i, "%2hhx", &c->CredentialBlob[i]);
    c->TargetName = (uint16_t *)(c->CredentialBlob + size);
    memcpy(c->TargetName, target, tn * 2);
    free(key);
    *out = c;
    return 1;
}

int CredDeleteW(const uint16_t *target, uint32_t type, uint32_t flags) {
    (void)type; (void)flags;
    char *key = target_key(target);
    int found = rewrite(key, NULL);
    free(key);
    if (!found) { errno = ERROR_NOT_FOUND; return 0; }
    return 1;
}

void CredFree(void *buffer) { free(buffer); }

int InternetCheckConnectionA(const char *url, uint32_t flags, uint32_t reserved) {
    (void)flags; (void)reserved;
    char host[256] = "", port[16] = "80";
    const char *p = strstr(url, "://");
    if (p && strncmp(url, "https", 5) == 0) strcpy(port, "443");
    p = p ? p + 3 : url;
    size_t n = strcspn(p, ":/");
    if (n >= sizeof host) return 0;
    memcpy(host, p, n); host[n] = 0;
    if (p[n] == ':') { size_t m = strcspn(p + n + 1, "/"); if (m < sizeof port) { memcpy(port, p + n + 1, m); port[m] = 0; } }
    struct addrinfo hints = {0}, *res, *a;
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, port, &hints, &res) != 0) return 0;
    int ok = 0;
    for (a = res; a && !ok; a = a->ai_next) {
        int s = socket(a->ai_family, a->ai_socktype, a->ai_protocol);
        if (s < 0) continue;
        ok = connect(s, a->ai_addr, a->ai_addrlen) == 0;
        close(s);
    }
    freeaddrinfo(res);
    return ok;
}

uint32_t InternetAttemptConnect(uint32_t reserved) { (void)reserved; return 0; }

int ShowWindow(void *hwnd, int cmd) { (void)hwnd; (void)cmd; return 1; }
