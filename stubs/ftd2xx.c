/*
 * Stand-in for the FTDI D2XX driver (FTD2XX.DLL) and the PCDI ignition module behind it.
 * It is not the driver: it exports only the FT_* calls that the program declares and answers
 * the device's one-byte protocol from a plain memory file.
 *
 * The file is named by the environment variable PCDI_DEVICE and holds hex digit pairs
 * (whitespace and # comments ignored): 512 bytes of EEPROM, then 64 bytes of RAM. It is read
 * afresh for every command and written back after every write, so a change to the file shows
 * on the next read. With PCDI_DEVICE unset or its file missing, no device is plugged in.
 *
 * Commands: "A" lo hi sets the address pointer; "R" and "r" read RAM and EEPROM, "W" v and
 * "w" v write them, each moving the pointer on by one; "S" applies the settings. Each answers
 * one byte: the byte read, or the command letter.
 *
 * Build: gcc -shared -fPIC -o libFTD2XX.DLL.so ftd2xx.c
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>

#define FT_OK 0
#define FT_INVALID_HANDLE 1
#define FT_DEVICE_NOT_FOUND 2
#define FT_IO_ERROR 4

#define EEPROM_SIZE 512
#define RAM_SIZE 64

static unsigned char memory[EEPROM_SIZE + RAM_SIZE];
static unsigned int address;
static unsigned char answer;
static int answered;
static int handle;

static int load(void)
{
    const char *name = getenv("PCDI_DEVICE");
    FILE *f = name ? fopen(name, "r") : NULL;
    int c, digits = 0, value = 0;

    if (!f)
        return 0;
    memset(memory, 0, sizeof memory);
    while ((c = fgetc(f)) != EOF && digits < 2 * (int)sizeof memory) {
        if (c == '#')
            while ((c = fgetc(f)) != EOF && c != '\n')
                ;
        if (!isxdigit(c))
            continue;
        value = value * 16 + (isdigit(c) ? c - '0' : tolower(c) - 'a' + 10);
        if (++digits % 2 == 0) {
            memory[digits / 2 - 1] = (unsigned char)value;
            value = 0;
        }
    }
    fclose(f);
    return 1;
}

static int save(void)
{
    FILE *f = fopen(getenv("PCDI_DEVICE"), "w");
    size_t i;

    if (!f)
        return 0;
    for (i = 0; i < sizeof memory; i++)
        fprintf(f, "%02X%s", memory[i], i % 32 == 31 ? "\n" : "");
    return fclose(f) == 0;
}

int FT_Open(int device, void **h)
{
    if (device != 0 || !load())
        return FT_DEVICE_NOT_FOUND;
    answered = 0;
    *h = &handle;
    return FT_OK;
}

int FT_Close(void *h)
{
    return h == &handle ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetBaudRate(void *h, unsigned int baud)
{
    (void)baud;
    return h == &handle ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetTimeouts(void *h, unsigned int readTimeout, unsigned int writeTimeout)
{
    (void)readTimeout;
    (void)writeTimeout;
    return h == &handle ? FT_OK : FT_INVALID_HANDLE;
}

int FT_Purge(void *h, unsigned int mask)
{
    if (h != &handle)
        return FT_INVALID_HANDLE;
    if (mask & 1)
        answered = 0;
    return FT_OK;
}

int FT_Write(void *h, const unsigned char *buffer, unsigned int size, unsigned int *written)
{
    unsigned char *eeprom = memory, *ram = memory + EEPROM_SIZE;

    *written = 0;
    if (h != &handle)
        return FT_INVALID_HANDLE;
    if (size == 0 || !load())
        return FT_IO_ERROR;
    answer = buffer[0];
    switch (buffer[0]) {
    case 'A':
        if (size < 3)
            return FT_IO_ERROR;
        address = buffer[1] | buffer[2] << 8;
        break;
    case 'R':
        answer = ram[address++ % RAM_SIZE];
        break;
    case 'r':
        answer = eeprom[address++ % EEPROM_SIZE];
        break;
    case 'W':
    case 'w':
        if (size < 2)
            return FT_IO_ERROR;
        if (buffer[0] == 'W')
            ram[address++ % RAM_SIZE] = buffer[1];
        else
            eeprom[address++ % EEPROM_SIZE] = buffer[1];
        if (!save())
            return FT_IO_ERROR;
        break;
    case 'S':
        break;
    default:
        return FT_IO_ERROR;
    }
    answered = 1;
    *written = size;
    return FT_OK;
}

int FT_Read(void *h, unsigned char *buffer, unsigned int size, unsigned int *read)
{
    *read = 0;
    if (h != &handle)
        return FT_INVALID_HANDLE;
    if (size > 0 && answered) {
        buffer[0] = answer;
        answered = 0;
        *read = 1;
    }
    return FT_OK;
}
