/* Sustituto de mpusbapi.dll (controlador USB de Microchip) con la placa USB DRV simulada (ver placa.h).
   Un dispositivo, VID 04D8 y PID 000C, instancia 0. Manejadores pequeños: 1 escritura, 2 lectura.
   Cada escritura de un paquete con una trama de petición deja la respuesta para la lectura siguiente,
   que devuelve el paquete entero (rellenado con ceros) como pide clsDispositivoUSBDRVManejo. */
#include <stdint.h>
#include <string.h>
#include <strings.h>
#include "placa.h"

#define VID_PID "vid_04d8&pid_000c"

static unsigned char respuesta[PLACA_TRAMA_MAXIMA];
static int pendiente;

unsigned int _MPUSBGetDeviceCount(const char *vid_pid)
{
    return vid_pid && strcasecmp(vid_pid, VID_PID) == 0;
}

void *_MPUSBOpen(unsigned int instancia, const char *vid_pid, const char *ep, unsigned int dir, unsigned int reservado)
{
    if (instancia != 0 || !vid_pid || strcasecmp(vid_pid, VID_PID) != 0 || dir > 1) return (void *)(intptr_t)-1;
    return (void *)(intptr_t)(dir + 1);
}

int _MPUSBClose(void *manejador)
{
    return 1;
}

unsigned int _MPUSBWrite(void *manejador, void *datos, unsigned int largo, unsigned int *escritos, unsigned int ms)
{
    const unsigned char *peticion = datos;
    *escritos = 0;
    if ((intptr_t)manejador != 1) return 0;
    pendiente = (largo >= 4 && peticion[2] + 4u <= largo) ? placa_responde(peticion, respuesta, 1) : 0;
    *escritos = largo;
    return 1;
}

unsigned int _MPUSBRead(void *manejador, void *datos, unsigned int largo, unsigned int *leidos, unsigned int ms)
{
    *leidos = 0;
    if ((intptr_t)manejador != 2 || pendiente == 0 || (unsigned int)pendiente > largo) return 0;
    memset(datos, 0, largo);
    memcpy(datos, respuesta, pendiente);
    pendiente = 0;
    *leidos = largo;
    return 1;
}
