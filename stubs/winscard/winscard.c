/*
 * Stand-in for winscard.dll, and for kernel32.dll's LoadLibrary, GetProcAddress and FreeLibrary, as
 * LogicWinscard declares them (UInt32 fields, UTF-16 strings): Windows DLLs and a FeliCa card
 * reader, which can't be had here. One reader, whose name contains "FeliCa Port"; the card on it is
 * the one whose IDm, in hex, is in the environment variable FELICA_IDM. Unset, the reader is empty.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define SCARD_E_INSUFFICIENT_BUFFER 0x80100008u
#define SCARD_E_NO_SMARTCARD 0x8010000Cu
#define SCARD_STATE_EMPTY 0x10u
#define SCARD_STATE_PRESENT 0x20u

static const char reader_name[] = "Sony FeliCa Port/PaSoRi 3.0 0";

typedef struct {
    const uint16_t *szReader;
    void *pvUserData;
    uint32_t dwCurrentState, dwEventState, cbAtr;
    unsigned char rgbAtr[36];
} SCARD_READERSTATE;

typedef struct {
    uint32_t dwProtocol;
    int32_t cbPciLength;
} SCARD_IO_REQUEST;

static SCARD_IO_REQUEST g_rgSCardT1Pci = { 2, sizeof(SCARD_IO_REQUEST) };

/* The IDm of the card on the reader; returns its length in bytes, 0 when there is no card. */
static int card_idm(unsigned char idm[8])
{
    const char *hex = getenv("FELICA_IDM");
    int n = 0;
    while (hex && n < 8 && sscanf(hex + 2 * n, "%2hhx", &idm[n]) == 1)
        n++;
    return n;
}

uint32_t SCardEstablishContext(uint32_t scope, void *reserved1, void *reserved2, intptr_t *context)
{
    *context = 1;
    return 0;
}

uint32_t SCardReleaseContext(intptr_t context)
{
    return 0;
}

/* The reader names as UTF-16: each name ends in a NUL, and one more NUL closes the list. */
uint32_t SCardListReadersW(intptr_t context, const void *groups, uint16_t *readers, uint32_t *length)
{
    uint32_t needed = sizeof reader_name + 1;
    if (readers) {
        if (*length < needed)
            return SCARD_E_INSUFFICIENT_BUFFER;
        for (uint32_t i = 0; i < sizeof reader_name; i++)
            readers[i] = (unsigned char)reader_name[i];
        readers[needed - 1] = 0;
    }
    *length = needed;
    return 0;
}

uint32_t SCardGetStatusChangeW(intptr_t context, int32_t timeout, SCARD_READERSTATE *states, int32_t count)
{
    unsigned char idm[8];
    uint32_t state = card_idm(idm) ? SCARD_STATE_PRESENT : SCARD_STATE_EMPTY;
    for (int32_t i = 0; i < count; i++)
        states[i].dwEventState = state;
    return 0;
}

uint32_t SCardConnectW(intptr_t context, const uint16_t *reader, uint32_t share_mode,
                       uint32_t protocols, intptr_t *card, intptr_t *active_protocol)
{
    unsigned char idm[8];
    if (!card_idm(idm))
        return SCARD_E_NO_SMARTCARD;
    *card = 1;
    *active_protocol = 2;
    return 0;
}

uint32_t SCardDisconnect(intptr_t card, int32_t disposition)
{
    return 0;
}

/*
 * GET DATA (FF CA 00 00) answers the IDm, READ BINARY (FF B0) one zeroed 16-byte block, and any other
 * command nothing more; every reply ends in the status word 90 00.
 */
uint32_t SCardTransmit(intptr_t card, const void *send_pci, const unsigned char *send, int32_t send_length,
                       SCARD_IO_REQUEST *recv_pci, unsigned char *recv, int32_t *recv_length)
{
    unsigned char data[16] = { 0 };
    int n = 0;
    if (send_length >= 4 && send[0] == 0xFF && send[1] == 0xCA && send[2] == 0 && send[3] == 0)
        n = card_idm(data);
    else if (send_length >= 2 && send[0] == 0xFF && send[1] == 0xB0)
        n = sizeof data;
    if (*recv_length < n + 2)
        return SCARD_E_INSUFFICIENT_BUFFER;
    memcpy(recv, data, n);
    recv[n] = 0x90;
    recv[n + 1] = 0x00;
    *recv_length = n + 2;
    return 0;
}

void *LoadLibrary(const char *name)
{
    return &g_rgSCardT1Pci;
}

void *GetProcAddress(void *library, const char *name)
{
    return strcmp(name, "g_rgSCardT1Pci") == 0 ? &g_rgSCardT1Pci : NULL;
}

void FreeLibrary(void *library)
{
}
