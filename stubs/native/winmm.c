/* Stand-in for winmm.dll (Windows multimedia): PlaySound and the MIDI output calls
   midiOutOpen / midiOutShortMsg / midiOutClose. No sound is made; each call is accepted and
   recorded in the stub log (see stublog.h) so a run can show what would have been played. */
#include <stdint.h>
#include "stublog.h"

static int32_t next_handle = 1;

int32_t PlaySound(const char *sound, int32_t module, int32_t flags)
{
    stub_log("PlaySound %s flags=0x%08x", sound ? sound : "(null)", (unsigned)flags);
    return 1;
}

int32_t midiOutOpen(int32_t *handle, int32_t device, void *callback, int32_t instance, int32_t flags)
{
    *handle = next_handle++;
    stub_log("midiOutOpen device=%d handle=%d flags=0x%08x", device, *handle, (unsigned)flags);
    return 0;
}

/* A short message packs status, data1 and data2 in its low three bytes. */
int32_t midiOutShortMsg(int32_t handle, int32_t message)
{
    stub_log("midiOutShortMsg handle=%d %02X %02X %02X", handle, message & 0xFF,
             (message >> 8) & 0xFF, (message >> 16) & 0xFF);
    return 0;
}

int32_t midiOutClose(int32_t handle)
{
    stub_log("midiOutClose handle=%d", handle);
    return 0;
}
