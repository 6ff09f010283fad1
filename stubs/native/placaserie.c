/* Sustituto de la placa serie: lee tramas de petición por la entrada estándar y escribe las
   respuestas por la salida estándar (ver placa.h). socat lo une a un puerto COMn (stubs/placaserie.sh).
   Uso: placaserie [bits del A/D: 10 o 12] */
#include <stdlib.h>
#include <unistd.h>
#include "placa.h"

static int lee(unsigned char *datos, int n)
{
    int leidos;
    while (n > 0) {
        leidos = read(0, datos, n);
        if (leidos <= 0) return 0;
        datos += leidos;
        n -= leidos;
    }
    return 1;
}

int main(int argc, char **argv)
{
    unsigned char peticion[PLACA_TRAMA_MAXIMA], respuesta[PLACA_TRAMA_MAXIMA];
    int m, escritos, hecho;

    if (argc > 1) placa_bits = atoi(argv[1]) == 12 ? 12 : 10;
    for (;;) {
        if (!lee(peticion, 1)) return 0;
        if (peticion[0] != PLACA_CABECERA) continue; /* busca el principio de una trama */
        if (!lee(peticion + 1, 2) || !lee(peticion + 3, peticion[2] + 1)) return 0;
        m = placa_responde(peticion, respuesta, 0);
        for (hecho = 0; hecho < m; hecho += escritos)
            if ((escritos = write(1, respuesta + hecho, m - hecho)) <= 0) return 0;
    }
}
