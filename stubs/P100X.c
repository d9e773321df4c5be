/* Stand-in for the data acquisition card's driver P100X.dll: only the calls that Form1 makes.
   P100X_BOARDS (default 1) says how many boards are plugged in. Each channel's input carries a
   sine wave of (channel + 1) x 0.5 V, read at the full scale of the config code and clipped
   there; an armed external trigger fires after about 100 ms and signals the installed event. */
#include <math.h>
#include <pthread.h>
#include <stdlib.h>
#include <unistd.h>

#define P100X_ConfigCodeError 4
#define P100X_FindBoardError 7
#define P100X_AdChannelError 8
#define P100X_ExceedBoardNumber 14

int SetEvent(int h);

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int boards, event, count, channel;
static long armed, triggers;
static float fullScale, *samples;

short P100X_DriverInit(short *totalBoards)
{
    const char *env = getenv("P100X_BOARDS");
    boards = env ? atoi(env) : 1;
    *totalBoards = boards;
    return boards ? 0 : P100X_FindBoardError;
}

short P100X_ActiveBoard(short boardNo)
{
    return boardNo < 0 || boardNo >= boards ? P100X_ExceedBoardNumber : 0;
}

short P100X_IntInstall(int *hEvent, int dwCount)
{
    pthread_mutex_lock(&lock);
    event = *hEvent;
    count = dwCount;
    samples = realloc(samples, sizeof(float) * dwCount);
    pthread_mutex_unlock(&lock);
    return 0;
}

static void *trigger(void *armedAs)
{
    usleep(100000);
    pthread_mutex_lock(&lock);
    if (armed == (long)armedAs) {
        float amplitude = (channel + 1) * 0.5f;
        for (int i = 0; i < count; i++) {
            float v = amplitude * sinf(2 * (float)M_PI * i / 50);
            samples[i] = v > fullScale ? fullScale : v < -fullScale ? -fullScale : v;
        }
        armed = 0;
        SetEvent(event);
    }
    pthread_mutex_unlock(&lock);
    return NULL;
}

/* Config codes 0-3 span +/-10, 5, 2.5, 1.25 V; codes 16-19 span +/-10, 1, 0.1, 0.01 V. */
short P100X_IntStartExTrigger(short ch, short config)
{
    pthread_t thread;
    float scale;
    if (ch < 0 || ch > 31) return P100X_AdChannelError;
    if (config >= 0 && config <= 3) scale = 10 / powf(2, config);
    else if (config >= 16 && config <= 19) scale = 10 / powf(10, config - 16);
    else return P100X_ConfigCodeError;
    pthread_mutex_lock(&lock);
    fullScale = scale;
    channel = ch;
    armed = ++triggers;
    pthread_create(&thread, NULL, trigger, (void *)armed);
    pthread_detach(thread);
    pthread_mutex_unlock(&lock);
    return 0;
}

short P100X_IntStop(void)
{
    pthread_mutex_lock(&lock);
    armed = 0;
    pthread_mutex_unlock(&lock);
    return 0;
}

short P100X_IntGetBufferF(int n, float *first)
{
    pthread_mutex_lock(&lock);
    for (int i = 0; i < n && i < count; i++) first[i] = samples[i];
    pthread_mutex_unlock(&lock);
    return 0;
}

short P100X_IntRemove(void)
{
    pthread_mutex_lock(&lock);
    armed = event = count = 0;
    pthread_mutex_unlock(&lock);
    return 0;
}

void P100X_DriverClose(void)
{
    P100X_IntRemove();
    boards = 0;
}
