/*
 * Stand-in for the native mail engine Engine.dll, which cannot be had here.
 * It serves only the entry points that the programs call, over plain folders of this machine:
 * the mailboxes "registered on the computer" are the subdirectories of the directory named by
 * the environment variable ENGINE_MAILBOXES; a mailbox's folders are its subdirectories, nested;
 * a message is one .eml file in a folder. Error codes are those of MailProcessor.MPErrors.
 * No registration key is accepted, so saving always answers OMS_MAILBOXSDKNOTREGISTER.
 */
#include <dirent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define OMS_FILENOTEXISTS 2
#define OMS_BADSTORAGEHANDLE 8
#define OMS_FOLDERNOTFOUND 9
#define OMS_BADMESSAGE 10
#define OMS_MEMORYALLOCATIONERROR 15
#define OMS_MAILBOXSDKNOTREGISTER 16
#define OMS_WRITEACCESSDENIDE 17
#define OMS_NOERROR 0x0F00

#define MSTRING_LENGTH 4016
#define MAX_MAILBOXES 64
#define MAX_FOLDERS 1024

/* Layout of MailProcessor.FolderProp. */
typedef struct {
    char Name[MSTRING_LENGTH];
    char Path[MSTRING_LENGTH];
    char FolderFile[MSTRING_LENGTH];
    char Comment[MSTRING_LENGTH];
    int32_t Id;
    int32_t ParentId;
    int32_t Index;
    int32_t MailCount;
    int64_t Size;
} FolderProp;

typedef struct {
    char path[MSTRING_LENGTH];
    int parent; /* index of the parent folder, -1 for a top folder */
} Folder;

typedef struct {
    int open;
    int count;
    Folder folders[MAX_FOLDERS];
} Mailbox;

static Mailbox mailboxes[MAX_MAILBOXES];

static int by_name(const void *a, const void *b)
{
    return strcmp(*(char *const *)a, *(char *const *)b);
}

static int is_dir(const char *path)
{
    struct stat st;
    return stat(path, &st) == 0 && S_ISDIR(st.st_mode);
}

static int is_message(const char *name)
{
    size_t n = strlen(name);
    return n > 4 && strcmp(name + n - 4, ".eml") == 0;
}

/* Sorted names of the entries of dir that are subdirectories (want_dirs) or messages. */
static int list_dir(const char *dir, int want_dirs, char ***names)
{
    DIR *d = opendir(dir);
    struct dirent *e;
    char full[2 * MSTRING_LENGTH];
    int count = 0, size = 16;
    *names = malloc(size * sizeof(char *));
    if (d == NULL)
        return 0;
    while ((e = readdir(d)) != NULL) {
        if (e->d_name[0] == '.')
            continue;
        snprintf(full, sizeof full, "%s/%s", dir, e->d_name);
        if (want_dirs ? !is_dir(full) : (!is_message(e->d_name) || is_dir(full)))
            continue;
        if (count == size)
            *names = realloc(*names, (size *= 2) * sizeof(char *));
        (*names)[count++] = strdup(e->d_name);
    }
    closedir(d);
    qsort(*names, count, sizeof(char *), by_name);
    return count;
}

static void free_names(char **names, int count)
{
    while (count > 0)
        free(names[--count]);
    free(names);
}

/* Adds the subdirectories of dir, each before its own children. */
static void scan_folders(Mailbox *box, const char *dir, int parent)
{
    char **names;
    int i, n = list_dir(dir, 1, &names);
    for (i = 0; i < n && box->count < MAX_FOLDERS; i++) {
        Folder *f = &box->folders[box->count];
        snprintf(f->path, sizeof f->path, "%s/%s", dir, names[i]);
        f->parent = parent;
        scan_folders(box, f->path, box->count++);
    }
    free_names(names, n);
}

static Mailbox *mailbox_of(int handle)
{
    int slot = handle - OMS_NOERROR - 1;
    if (slot < 0 || slot >= MAX_MAILBOXES || !mailboxes[slot].open)
        return NULL;
    return &mailboxes[slot];
}

/* The folder's path, or NULL with *code set to the error. */
static const char *folder_path(int handle, int folderIndex, int *code)
{
    Mailbox *box = mailbox_of(handle);
    if (box == NULL) {
        *code = OMS_BADSTORAGEHANDLE;
        return NULL;
    }
    if (folderIndex < 0 || folderIndex >= box->count) {
        *code = OMS_FOLDERNOTFOUND;
        return NULL;
    }
    return box->folders[folderIndex].path;
}

void SetRegisterKey(const char *key)
{
    (void)key;
}

int GetAllMailboxes(char *list)
{
    const char *root = getenv("ENGINE_MAILBOXES");
    char **names;
    size_t used = 0;
    int i, n, count = 0;
    list[0] = '\0';
    if (root == NULL)
        return 0;
    n = list_dir(root, 1, &names);
    for (i = 0; i < n; i++) {
        size_t len = strlen(root) + 1 + strlen(names[i]) + 2;
        if (used + len >= MSTRING_LENGTH)
            break;
        used += sprintf(list + used, "%s/%s\r\n", root, names[i]);
        count++;
    }
    free_names(names, n);
    return count;
}

int OpenMailboxEx(const char *fileName, unsigned char accessFlag)
{
    int slot;
    (void)accessFlag;
    if (fileName == NULL || !is_dir(fileName))
        return OMS_FILENOTEXISTS;
    for (slot = 0; slot < MAX_MAILBOXES; slot++) {
        if (!mailboxes[slot].open) {
            mailboxes[slot].open = 1;
            mailboxes[slot].count = 0;
            scan_folders(&mailboxes[slot], fileName, -1);
            return OMS_NOERROR + 1 + slot;
        }
    }
    return OMS_MEMORYALLOCATIONERROR;
}

int OpenMailbox(const char *fileName)
{
    return OpenMailboxEx(fileName, 0);
}

int CloseMailbox(int handle)
{
    Mailbox *box = mailbox_of(handle);
    if (box == NULL)
        return OMS_BADSTORAGEHANDLE;
    box->open = 0;
    return 0;
}

/* A count answers an error as its code negated ("error if less than 0", as MPWrap says). */
int GetFolderCount(int mailboxHandle)
{
    Mailbox *box = mailbox_of(mailboxHandle);
    return box == NULL ? -OMS_BADSTORAGEHANDLE : box->count;
}

int GetMailCount(int mailboxHandle, int folderIndex)
{
    char **names;
    int code, n;
    const char *path = folder_path(mailboxHandle, folderIndex, &code);
    if (path == NULL)
        return -code;
    n = list_dir(path, 0, &names);
    free_names(names, n);
    return n;
}

int GetFolderProp(int mailboxHandle, int folderIndex, FolderProp *folder)
{
    char **names;
    char full[2 * MSTRING_LENGTH];
    struct stat st;
    int code, i, n;
    const char *path = folder_path(mailboxHandle, folderIndex, &code);
    if (path == NULL)
        return code;
    memset(folder, 0, sizeof *folder);
    snprintf(folder->Name, MSTRING_LENGTH, "%s", strrchr(path, '/') + 1);
    snprintf(folder->Path, MSTRING_LENGTH, "%s", path);
    snprintf(folder->FolderFile, MSTRING_LENGTH, "%s", path);
    folder->Id = folderIndex + 1;
    folder->ParentId = mailbox_of(mailboxHandle)->folders[folderIndex].parent + 1;
    folder->Index = folderIndex;
    n = list_dir(path, 0, &names);
    folder->MailCount = n;
    for (i = 0; i < n; i++) {
        snprintf(full, sizeof full, "%s/%s", path, names[i]);
        if (stat(full, &st) == 0)
            folder->Size += st.st_size;
    }
    free_names(names, n);
    return 0;
}

/* Checks handle, folder and mail index; the engine is never registered, so nothing is saved. */
static int save_mail(int mailboxHandle, int folderIndex, int mailIndex)
{
    int count = GetMailCount(mailboxHandle, folderIndex);
    if (count < 0)
        return -count;
    if (mailIndex < 0 || mailIndex >= count)
        return OMS_BADMESSAGE;
    return OMS_MAILBOXSDKNOTREGISTER;
}

int SaveMailToFile(int mailboxHandle, int folderIndex, int mailIndex, const char *fileName)
{
    (void)fileName;
    return save_mail(mailboxHandle, folderIndex, mailIndex);
}

int SaveMailToFileAs(int mailboxHandle, int folderIndex, int mailIndex, const char *fileName, int flag)
{
    (void)fileName;
    (void)flag;
    return save_mail(mailboxHandle, folderIndex, mailIndex);
}

int CreateMailFromFile(int mailboxHandle, int folderIndex, const char *fileName)
{
    char target[2 * MSTRING_LENGTH];
    char buffer[8192];
    struct stat st;
    size_t n;
    int code, number = 0;
    FILE *in, *out;
    const char *path = folder_path(mailboxHandle, folderIndex, &code);
    if (path == NULL)
        return code;
    if (fileName == NULL || is_dir(fileName) || (in = fopen(fileName, "rb")) == NULL)
        return OMS_FILENOTEXISTS;
    do
        snprintf(target, sizeof target, "%s/new_%d.eml", path, ++number);
    while (stat(target, &st) == 0);
    if ((out = fopen(target, "wb")) == NULL) {
        fclose(in);
        return OMS_WRITEACCESSDENIDE;
    }
    while ((n = fread(buffer, 1, sizeof buffer, in)) > 0)
        fwrite(buffer, 1, n, out);
    fclose(in);
    return fclose(out) == 0 ? 0 : OMS_WRITEACCESSDENIDE;
}
