/*
 * winmm.c -> libwinmm.so
 * Sustituto bajo Mono de winmm.dll de Windows: timeGetTime, que el código declara As Int32 / As Integer
 * (004 modModuloGeneral.vb, 005 frmDispositivoUSBDRVTest.vb) y usa en la adquisición de 002.
 * Devuelve milisegundos de un reloj monótono como entero de 32 bits (se da la vuelta como el original).
 */
#include <stdint.h>
#include <time.h>

uint32_t timeGetTime(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (uint32_t)((uint64_t)ts.tv_sec * 1000u + (uint64_t)ts.tv_nsec / 1000000u);
}
