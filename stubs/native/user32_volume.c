/* Stands in for user32.dll SendMessage as the Home Unit's VolumeControl uses it: WM_APPCOMMAND
 * with APPCOMMAND_VOLUME_UP/DOWN/MUTE in the high word of lParam. There is no Windows mixer
 * here, so the commands act on this stand-in's own master volume (0-100, steps of 2, as
 * Windows steps) and mute flag; VolumeState reads them back. Other messages do nothing. */
#include <stdint.h>

static int volume = 50, muted;

intptr_t SendMessage(void *hWnd, unsigned msg, intptr_t wParam, intptr_t lParam)
{
    if (msg != 0x319) return 0;
    switch ((lParam >> 16) & 0xFFF) {
    case 8: muted = !muted; break;
    case 9: volume = volume > 2 ? volume - 2 : 0; muted = 0; break;
    case 10: volume = volume < 98 ? volume + 2 : 100; muted = 0; break;
    default: return 0;
    }
    return 1;
}

int VolumeState(int *isMuted) { *isMuted = muted; return volume; }
