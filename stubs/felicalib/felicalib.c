/*
 * Stand-in for felicalib.dll and the PaSoRi card reader it drives.
 * A card is put on the reader by writing its IDm (16 hex digits) to the file named by the
 * environment variable FELICA_CARD_FILE; the next poll reads the IDm and deletes the file,
 * as if the card were taken away again. No file: no card.
 * Built as a shared library named felicalib.dll in the program folder.
 */
#include <stdio.h>
#include <stdlib.h>
#include <stdint.h>

typedef struct { int open; } pasori;
typedef struct { uint8_t idm[8]; } felica;

pasori *pasori_open(char *dummy)
{
    (void)dummy;
    return calloc(1, sizeof(pasori));
}

int pasori_init(pasori *p)
{
    if (p == NULL) return -1;
    p->open = 1;
    return 0;
}

void pasori_close(pasori *p)
{
    free(p);
}

felica *felica_polling(pasori *p, uint16_t systemcode, uint8_t rfu, uint8_t timeslot)
{
    (void)systemcode; (void)rfu; (void)timeslot;
    const char *path = getenv("FELICA_CARD_FILE");
    if (p == NULL || !p->open || path == NULL) return NULL;
    FILE *fp = fopen(path, "r");
    if (fp == NULL) return NULL;
    felica *f = calloc(1, sizeof(felica));
    unsigned int b;
    int n = 0;
    while (n < 8 && fscanf(fp, "%2x", &b) == 1) f->idm[n++] = (uint8_t)b;
    fclose(fp);
    remove(path);
    if (n != 8) { free(f); return NULL; }
    return f;
}

void felica_getidm(felica *f, uint8_t *buf)
{
    for (int i = 0; i < 8; i++) buf[i] = f->idm[i];
}

void felica_free(felica *f)
{
    free(f);
}
