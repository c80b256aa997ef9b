/* Stand-in for coredll.dll, the Windows CE system library of the handheld, built as
   libcoredll.so beside the program, where Mono looks for it. It answers the calls that the
   program makes, for this machine: its windows, message queues and power notifications. */
#include <dirent.h>
#include <errno.h>
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

typedef uint32_t DWORD;
typedef int BOOL;

/* Windows: this machine has no window of the handheld's shell (HHTaskBar), so none is found. */
int FindWindow(const uint16_t *className, const uint16_t *windowName) { return 0; }
BOOL ShowWindow(int hWnd, int nCmdShow) { return 0; }
BOOL EnableWindow(int hWnd, BOOL bEnable) { return 0; }

/* Message queues: a handle is a number that is never given out again. */
typedef struct { DWORD dwSize, dwFlags, dwMaxMessages, cbMaxMessage; BOOL bReadAccess; } MSGQUEUEOPTIONS;

#define QUEUES 16
#define MESSAGES 8
#define MESSAGE_SIZE 256
#define INFINITE 0xFFFFFFFF

static struct queue {
    uintptr_t id;
    DWORD max, length[MESSAGES];
    int first, count;
    unsigned char data[MESSAGES][MESSAGE_SIZE];
} queues[QUEUES];
static uintptr_t next_id = 1;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t changed = PTHREAD_COND_INITIALIZER;

static struct queue *find(void *handle)
{
    for (int i = 0; handle && i < QUEUES; i++)
        if (queues[i].id == (uintptr_t)handle) return &queues[i];
    return NULL;
}

void *CreateMsgQueue(const uint16_t *name, MSGQUEUEOPTIONS *options)
{
    void *handle = NULL;
    if (!options || options->cbMaxMessage > MESSAGE_SIZE) return NULL;
    pthread_mutex_lock(&lock);
    struct queue *q = NULL;
    for (int i = 0; !q && i < QUEUES; i++)
        if (!queues[i].id) q = &queues[i];
    if (q) {
        memset(q, 0, sizeof *q);
        q->id = next_id++;
        q->max = options->cbMaxMessage;
        handle = (void *)q->id;
    }
    pthread_mutex_unlock(&lock);
    return handle;
}

BOOL CloseMsgQueue(void *handle)
{
    pthread_mutex_lock(&lock);
    struct queue *q = find(handle);
    if (q) q->id = 0;
    pthread_cond_broadcast(&changed);
    pthread_mutex_unlock(&lock);
    return q != NULL;
}

/* Called with the lock held. */
static BOOL write_message(struct queue *q, const void *message, DWORD size)
{
    if (!q || size > q->max || q->count == MESSAGES) return 0;
    int slot = (q->first + q->count++) % MESSAGES;
    memcpy(q->data[slot], message, size);
    q->length[slot] = size;
    pthread_cond_broadcast(&changed);
    return 1;
}

/* Waits up to timeout milliseconds for a message; fails once the queue is closed. */
BOOL ReadMsgQueue(void *handle, void *buffer, DWORD size, DWORD *read, DWORD timeout, DWORD *flags)
{
    struct timespec until;
    clock_gettime(CLOCK_REALTIME, &until);
    until.tv_sec += timeout / 1000;
    until.tv_nsec += (long)(timeout % 1000) * 1000000;
    if (until.tv_nsec >= 1000000000) { until.tv_sec++; until.tv_nsec -= 1000000000; }

    pthread_mutex_lock(&lock);
    struct queue *q;
    while ((q = find(handle)) && !q->count) {
        if (timeout == INFINITE) pthread_cond_wait(&changed, &lock);
        else if (pthread_cond_timedwait(&changed, &lock, &until) == ETIMEDOUT) break;
    }
    BOOL ok = q && q->count && q->length[q->first] <= size;
    if (ok) {
        memcpy(buffer, q->data[q->first], q->length[q->first]);
        *read = q->length[q->first];
        *flags = 0;
        q->first = (q->first + 1) % MESSAGES;
        q->count--;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

/* Power: a POWER_BROADCAST whose data is a POWER_BROADCAST_POWER_INFO. */
#define PBT_POWERINFOCHANGE 0x8

typedef struct {
    DWORD Message, Flags, Length;
    DWORD dwNumLevels, dwBatteryLifeTime, dwBatteryFullLifeTime;
    DWORD dwBackupBatteryLifeTime, dwBackupBatteryFullLifeTime;
    unsigned char bACLineStatus, bBatteryFlag, bBatteryLifePercent;
    unsigned char bBackupBatteryFlag, bBackupBatteryLifePercent;
} POWER_INFO_MESSAGE;

static int read_text(const char *supply, const char *file, char *text, int size)
{
    char path[512];
    snprintf(path, sizeof path, "/sys/class/power_supply/%s/%s", supply, file);
    FILE *f = fopen(path, "r");
    int ok = f && fgets(text, size, f);
    if (f) fclose(f);
    if (ok) text[strcspn(text, "\n")] = 0;
    return ok;
}

/* The battery's level where this machine has one, else mains power with a full battery. */
static void read_power(POWER_INFO_MESSAGE *m)
{
    char text[64];
    m->bACLineStatus = 1;
    m->bBatteryLifePercent = 100;
    DIR *dir = opendir("/sys/class/power_supply");
    struct dirent *e;
    while (dir && (e = readdir(dir))) {
        if (e->d_name[0] != '.' && read_text(e->d_name, "type", text, sizeof text)
            && !strcmp(text, "Battery") && read_text(e->d_name, "capacity", text, sizeof text)) {
            m->bBatteryLifePercent = (unsigned char)atoi(text);
            m->bACLineStatus = !(read_text(e->d_name, "status", text, sizeof text) && !strcmp(text, "Discharging"));
            break;
        }
    }
    if (dir) closedir(dir);
}

/* Reports this machine's power once, as a power-info message, when that is asked for. */
void *RequestPowerNotifications(void *hMsgQ, DWORD flags)
{
    POWER_INFO_MESSAGE m = { PBT_POWERINFOCHANGE, 0, sizeof m - 3 * sizeof(DWORD) };
    read_power(&m);
    pthread_mutex_lock(&lock);
    struct queue *q = find(hMsgQ);
    BOOL ok = q && (!(flags & PBT_POWERINFOCHANGE) || write_message(q, &m, sizeof m));
    pthread_mutex_unlock(&lock);
    return ok ? hMsgQ : NULL;
}

BOOL StopPowerNotifications(void *handle) { return handle != NULL; }
