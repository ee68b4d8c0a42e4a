/* Stands in for PARXCH.DLL, the driver library of the PARxCH A/D board, and for the board
 * itself on the parallel port, so that the program can run without them. It holds the six
 * entries that the program calls. SrParXch0 has a PAR8CH board, SrParXch1 a PAR4CH and
 * SrParXch2 none. An open board gives a ramp: channel c of sample n reads n x 256 + c, with
 * n counted from 0 at ParXchStart, at the sample rate that ParXchFullOpen was given.
 * Built with gcc into libparxch.so; Acquire.exe.config beside it maps the DLL's entries here. */
#include <string.h>
#include <time.h>

#define PARXCH_MODEL_UNKNOWN 0
#define PARXCH_BAD_DEVHANDLE -1
#define PARXCH_ERROR_NONE 0
#define PARXCH_ERROR_DRIVER_NOT_OPEN 9
#define MAX_HANDLES 4

static struct {
	int open, running, channels;
	double sps, start;
	long long read;
} board[MAX_HANDLES];

static double now(void)
{
	struct timespec t;
	clock_gettime(CLOCK_MONOTONIC, &t);
	return t.tv_sec + t.tv_nsec / 1e9;
}

int ParXchGetDefaultModel(const char *DriverName)
{
	if (strcmp(DriverName, "SrParXch0") == 0)
		return 8;
	if (strcmp(DriverName, "SrParXch1") == 0)
		return 4;
	return PARXCH_MODEL_UNKNOWN;
}

int ParXchFullOpen(const char *DriverName, int ParXchId, int PortMode, int Df, int GainLog,
	int TurboLog, int Decimation, int ExtraDecimation, int Unused, int *ADS1210_CrValue, int *SrError)
{
	int h;

	*ADS1210_CrValue = 0;
	*SrError = PARXCH_ERROR_DRIVER_NOT_OPEN;
	if (ParXchGetDefaultModel(DriverName) == PARXCH_MODEL_UNKNOWN)
		return PARXCH_BAD_DEVHANDLE;
	for (h = 0; h < MAX_HANDLES && board[h].open; h++)
		;
	if (h == MAX_HANDLES)
		return PARXCH_BAD_DEVHANDLE;
	board[h].open = 1;
	board[h].running = 0;
	board[h].channels = ParXchId;
	board[h].sps = 10e6 * (1 << TurboLog) / (512.0 * (Decimation + 1) * ExtraDecimation);
	*SrError = PARXCH_ERROR_NONE;
	return h;
}

static int is_open(int Handle)
{
	return Handle >= 0 && Handle < MAX_HANDLES && board[Handle].open;
}

void ParXchStart(int Handle)
{
	if (!is_open(Handle))
		return;
	board[Handle].running = 1;
	board[Handle].start = now();
	board[Handle].read = 0;
}

void ParXchStop(int Handle)
{
	if (is_open(Handle))
		board[Handle].running = 0;
}

int ParXchClose(int Handle)
{
	if (!is_open(Handle))
		return PARXCH_ERROR_DRIVER_NOT_OPEN;
	board[Handle].open = 0;
	return PARXCH_ERROR_NONE;
}

int ParXchReadData(int Handle, int *Values, int Nvalues, int *SrError)
{
	long long come, n, i;
	int c;
	struct timespec wait;
	double elapsed, late;

	if (!is_open(Handle)) {
		*SrError = PARXCH_ERROR_DRIVER_NOT_OPEN;
		return 0;
	}
	*SrError = PARXCH_ERROR_NONE;
	if (!board[Handle].running)
		return 0;
	/* sample n has come once n + 1 sample periods have passed since Start */
	while ((come = (long long)((elapsed = now() - board[Handle].start) * board[Handle].sps)) <= board[Handle].read) {
		late = (board[Handle].read + 1) / board[Handle].sps - elapsed;
		if (late > 0) {
			wait.tv_sec = (time_t)late;
			wait.tv_nsec = (long)((late - wait.tv_sec) * 1e9);
			nanosleep(&wait, NULL);
		}
	}
	n = come - board[Handle].read;
	if (n > Nvalues / board[Handle].channels)
		n = Nvalues / board[Handle].channels;
	for (i = 0; i < n; i++)
		for (c = 0; c < board[Handle].channels; c++)
			*Values++ = (int)((board[Handle].read + i) * 256 + c);
	board[Handle].read += n;
	return (int)(n * board[Handle].channels);
}
