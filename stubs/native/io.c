/* Stand-in for IO.DLL, direct I/O port access (the parallel port at 888), under Mono on Linux:
   keeps the port bytes and prints port 888 whenever it changes. The native DLL stand-ins in
   stubs/native are the one place C is used in this project. VB Integer is 32-bit, Long 64-bit,
   Boolean a 4-byte BOOL. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

static unsigned char ports[65536 + 3];
static unsigned char shown;

static unsigned char *at(int32_t Port) { return &ports[(uint16_t)Port]; }

static void show(void)
{
    int i;
    if (ports[888] == shown)
        return;
    shown = ports[888];
    printf("Port 888:");
    for (i = 0; i < 8; i++)
        printf(" %d", (shown >> i) & 1);
    printf("\n");
    fflush(stdout);
}

void PortOut(int32_t Port, uint8_t Data) { *at(Port) = Data; show(); }
void PortWordOut(int32_t Port, int32_t Data) { uint16_t d = Data; memcpy(at(Port), &d, 2); show(); }
void PortDWordOut(int32_t Port, int32_t Data) { uint32_t d = Data; memcpy(at(Port), &d, 4); show(); }
uint8_t PortIn(int32_t Port) { return *at(Port); }
int32_t PortWordIn(int32_t Port) { uint16_t d; memcpy(&d, at(Port), 2); return d; }
int32_t PortDWordIn(int32_t Port) { uint32_t d; memcpy(&d, at(Port), 4); return d; }

void SetPortBit(int32_t Port, uint8_t Bit) { *at(Port) |= 1 << Bit; show(); }
void ClrPortBit(int32_t Port, uint8_t Bit) { *at(Port) &= ~(1 << Bit); show(); }
void NotPortBit(int32_t Port, uint8_t Bit) { *at(Port) ^= 1 << Bit; show(); }
int32_t GetPortBit(int32_t Port, uint8_t Bit) { return (*at(Port) >> Bit) & 1; }

/* Shifts the byte one place; Val fills the freed bit and the bit shifted out is returned. */
int32_t RightPortShift(int32_t Port, int32_t Val)
{
    unsigned char *p = at(Port);
    int out = *p & 1;
    *p = (*p >> 1) | (Val ? 0x80 : 0);
    show();
    return out;
}

int32_t LeftPortShift(int32_t Port, int32_t Val)
{
    unsigned char *p = at(Port);
    int out = *p >> 7;
    *p = (*p << 1) | (Val ? 1 : 0);
    show();
    return out;
}

/* No driver is needed here. */
int32_t IsDriverInstalled(void) { return 1; }
