/* Stand-in for k8055d.dll, the Velleman K8055 USB board, under Mono on Linux: keeps the eight
   digital outputs and prints them whenever they change. The native DLL stand-ins in
   stubs/native are the one place C is used in this project. VB Long arguments are 64-bit. */
#include <stdint.h>
#include <stdio.h>

static unsigned char outputs;

static void show(unsigned char old)
{
    int i;
    if (outputs == old)
        return;
    printf("K8055 outputs:");
    for (i = 0; i < 8; i++)
        printf(" %d", (outputs >> i) & 1);
    printf("\n");
    fflush(stdout);
}

int64_t OpenDevice(int64_t CardAddress) { return CardAddress; }
void CloseDevice(void) { }

/* Channels are numbered 1 to 8. */
void SetDigitalChannel(int64_t Channel)
{
    unsigned char old = outputs;
    outputs |= 1 << (Channel - 1);
    show(old);
}

void ClearDigitalChannel(int64_t Channel)
{
    unsigned char old = outputs;
    outputs &= ~(1 << (Channel - 1));
    show(old);
}

void ClearAllDigital(void)
{
    unsigned char old = outputs;
    outputs = 0;
    show(old);
}
