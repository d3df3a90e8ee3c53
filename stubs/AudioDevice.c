/* Stand-in for AudioDevice.dll, the Windows audio-device helper; no sound device is to be had here.
   It keeps a short list of outputs of its own, the default one and the volume, and prints each switch. */
#include <stdio.h>
#include <string.h>

static const char *devices[] = {"스피커 (Realtek High Definition Audio)", "TV (NVIDIA High Definition Audio)",
                                "헤드폰 (USB Audio)"};
static const int count = sizeof devices / sizeof *devices;
static int current = 0, volume = 50;

int GetNumberOfAudioDevice(void) { return count; }

int GetAudioDeviceName(int index, char *name)
{
    if (index < 0 || index >= count) return 0;
    strcpy(name, devices[index]);
    return 1;
}

int SetDefaultAudioByName(const char *name)
{
    for (int i = 0; i < count; i++)
        if (strcmp(name, devices[i]) == 0) {
            current = i;
            printf("AudioDevice: default output is now %s\n", name);
            fflush(stdout);
            return 1;
        }
    return 0;
}

int GetDefaultAudioByName(char *name)
{
    strcpy(name, devices[current]);
    return 1;
}

int GetAudioVolume(void) { return volume; }

int SetAudioVolume(int value)
{
    volume = value;
    return 1;
}
