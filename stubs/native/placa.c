/* Placa de adquisición simulada: estado y respuesta a cada orden (ver placa.h).
   Contadores que avanzan con el tiempo, entradas analógicas que cambian con el tiempo entre 0 y 5 V,
   entradas digitales que cambian cada segundo, y las salidas digitales, la RAM de 16 bytes y el
   texto del LCD que se le escriben. El texto del LCD se muestra por la salida de errores. */
#include <math.h>
#include <stdio.h>
#include <string.h>
#include <time.h>
#include "placa.h"

int placa_bits = 10;

static double inicio = -1;
static unsigned char salidas, ram[16];

static double segundos(void)
{
    struct timespec ts;
    double t;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    t = ts.tv_sec + ts.tv_nsec / 1e9;
    if (inicio < 0) inicio = t;
    return t - inicio;
}

/* Onda de 20 s entre 0,5 y 4,5 V, desfasada por canal, en cuentas del convertidor. */
static int analogico(int canal)
{
    double voltios = 2.5 + 2.0 * sin(2 * M_PI * segundos() / 20.0 + canal);
    return (int)(voltios / 5.0 * ((1 << placa_bits) - 1) + 0.5);
}

static void pon(unsigned char *datos, int k, int valor)
{
    datos[2 * k] = (valor >> 4) & 0xFF;
    datos[2 * k + 1] = valor & 0x0F;
}

unsigned char placa_crc(const unsigned char *trama, int largo)
{
    unsigned char crc = 0;
    int i, b;
    for (i = 0; i < largo; i++) {
        crc ^= trama[i];
        for (b = 0; b < 8; b++) crc = (crc & 0x80) ? (unsigned char)((crc << 1) ^ 0x07) : (unsigned char)(crc << 1);
    }
    return crc;
}

int placa_responde(const unsigned char *peticion, unsigned char *respuesta, int usb)
{
    int comando = peticion[1], n = peticion[2], m = 0, base, canales, k;
    const unsigned char *d = peticion + 3;
    unsigned char *r = respuesta + 3;

    if (peticion[0] != PLACA_CABECERA || placa_crc(peticion + 1, n + 2) != peticion[3 + n]) return 0;
    switch (comando) {
    case 0: /* nada */
        break;
    case 1: /* lectura A/D: serie [base, canales], USB [-, base, canales] */
    case 7: /* instantáneo: serie [base, canales, periódico, ritmo], USB [periódico, ritmo, base, canales] */
        base = comando == 1 ? d[usb ? 1 : 0] : d[usb ? 2 : 0];
        canales = comando == 1 ? d[usb ? 2 : 1] : d[usb ? 3 : 1];
        if (canales > 127) canales = 127;
        for (k = 0; k < canales; k++) pon(r, k, analogico(base + k));
        m = 2 * canales;
        break;
    case 2: /* entradas digitales */
        pon(r, 0, (int)segundos() & 0xFF);
        m = 2;
        break;
    case 3: /* salidas digitales */
        salidas = d[0];
        fprintf(stderr, "Salidas: %02X\n", salidas);
        break;
    case 4: /* lee la RAM */
        for (k = 0; k < 16; k++) pon(r, k, ram[k]);
        m = 32;
        break;
    case 5: /* escribe la RAM */
        memcpy(ram, d, n < 16 ? n : 16);
        break;
    case 6: /* texto del LCD: serie [tipo, tiempo, tipo, tiempo, 2 x 40], USB [luz, 4 x 20] */
    case 10: /* mensajes del LCD (USB): [tipo, tiempo, tipo, tiempo, 2 x 40] */
        k = (usb && comando == 6) ? 1 : 4;
        if (n > k) fprintf(stderr, "LCD: %.*s\n", n - k, (const char *)d + k);
        break;
    case 8: /* los 6 contadores: el k avanza uno cada k + 1 segundos */
        for (k = 0; k < 6; k++) pon(r, k, (int)(segundos() / (k + 1)) & 0xFFF);
        m = 12;
        break;
    case 9: /* los 6 registros del A/D */
        for (k = 0; k < 6; k++) pon(r, k, analogico(k));
        m = 12;
        break;
    default:
        return 0;
    }
    respuesta[0] = PLACA_CABECERA;
    respuesta[1] = comando;
    respuesta[2] = m;
    respuesta[3 + m] = placa_crc(respuesta + 1, m + 2);
    fflush(stderr);
    return m + 4;
}
