/*
 * Stand-in for inpout32.dll (Inp32/Out32), built as libinpout32.so for Mono.
 * It plays an LPT port with an MD2 board on it: one byte per port address, Out32 stores and
 * Inp32 reads back. The status register (base + 1 of a data port, base a multiple of 4, that has
 * been written) also reports the two home switches: each motor's position is counted from the
 * step patterns written to its nibble of the data port (odd motor low nibble and sense bit &H20,
 * even motor high nibble and &H10). A switch is closed (bit clear) while its motor is at or below
 * 0; both motors start START_STEPS steps away from it. Steps count only while the board is
 * enabled (bit 0 of the control register at base + 2, as MD2ON sets and MD2OFF clears it).
 */
#define PORTS 65536
#define START_STEPS 300

static unsigned char port[PORTS];
static unsigned char written[PORTS];
static int phase[PORTS][2];     /* last half-step phase of the low and high nibble */
static long position[PORTS][2]; /* steps from the home switch */

/* Half-step phase (0-7) of a motor nibble, as the step tables order it; -1 for anything else. */
static int nibble_phase(int nibble)
{
    static const int table[8] = {0x6, 0x7, 0x3, 0xB, 0x9, 0xD, 0xC, 0xE};
    for (int i = 0; i < 8; i++)
        if (table[i] == nibble) return i;
    return -1;
}

static void count_step(int address, int motor, int nibble, int enabled)
{
    int now = nibble_phase(nibble);
    if (now < 0) return; /* &HF: coils off, no step */
    int change = (now - phase[address][motor] + 8) % 8;
    if (enabled && change >= 1 && change <= 3) position[address][motor]++;
    if (enabled && change >= 5) position[address][motor]--;
    phase[address][motor] = now;
}

void Out32(int address, int value)
{
    address &= PORTS - 1;
    if (!written[address]) {
        written[address] = 1;
        position[address][0] = position[address][1] = START_STEPS;
    }
    int enabled = port[(address + 2) & (PORTS - 1)] & 1;
    count_step(address, 0, value & 0xF, enabled);
    count_step(address, 1, (value >> 4) & 0xF, enabled);
    port[address] = (unsigned char)value;
}

int Inp32(int address)
{
    address &= PORTS - 1;
    int value = port[address];
    int base = (address - 1) & (PORTS - 1);
    if (base % 4 == 0 && written[base]) {
        value |= 0x30;
        if (position[base][0] <= 0) value &= ~0x20;
        if (position[base][1] <= 0) value &= ~0x10;
    }
    return value;
}
