/* Stand-in for the Windows event calls of Kernel32 that the program makes (Module1.vb):
   unnamed events on pthreads, addressed by small nonzero handles. SetEvent lets the
   driver stand-in (P100X.c) signal the event that the program waits on. */
#include <errno.h>
#include <pthread.h>
#include <time.h>

#define MAX_EVENTS 64
#define WAIT_TIMEOUT 258

static struct { int used, manual, signalled; pthread_cond_t cond; } events[MAX_EVENTS];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

int CreateEventA(int attributes, int manualReset, int initialState, int name)
{
    int h = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < MAX_EVENTS && !h; i++)
        if (!events[i].used) {
            events[i].used = 1;
            events[i].manual = manualReset;
            events[i].signalled = initialState;
            pthread_cond_init(&events[i].cond, NULL);
            h = i + 1;
        }
    pthread_mutex_unlock(&lock);
    return h;
}

static int set(int h, int signalled)
{
    if (h < 1 || h > MAX_EVENTS) return 0;
    pthread_mutex_lock(&lock);
    events[h - 1].signalled = signalled;
    pthread_cond_broadcast(&events[h - 1].cond);
    pthread_mutex_unlock(&lock);
    return 1;
}

int SetEvent(int h) { return set(h, 1); }
int ResetEvent(int h) { return set(h, 0); }

int WaitForSingleObject(int h, int ms)
{
    struct timespec until;
    int rc = 0;
    if (h < 1 || h > MAX_EVENTS) return -1;
    clock_gettime(CLOCK_REALTIME, &until);
    until.tv_sec += ms / 1000;
    until.tv_nsec += (long)(ms % 1000) * 1000000;
    if (until.tv_nsec >= 1000000000) { until.tv_sec++; until.tv_nsec -= 1000000000; }
    pthread_mutex_lock(&lock);
    while (!events[h - 1].signalled && rc != ETIMEDOUT)
        rc = pthread_cond_timedwait(&events[h - 1].cond, &lock, &until);
    rc = events[h - 1].signalled ? 0 : WAIT_TIMEOUT;
    if (rc == 0 && !events[h - 1].manual) events[h - 1].signalled = 0;
    pthread_mutex_unlock(&lock);
    return rc;
}

int CloseHandle(int h)
{
    if (h < 1 || h > MAX_EVENTS) return 0;
    pthread_mutex_lock(&lock);
    events[h - 1].used = 0;
    pthread_cond_destroy(&events[h - 1].cond);
    pthread_mutex_unlock(&lock);
    return 1;
}
