/* Placa de adquisición simulada (sustituto de la placa serie y de la placa USB DRV).
   Trama de petición y de respuesta, la misma que define clsDispositivoSerie.vb:
     0xAA | comando | n | n datos | CRC-8 (polinomio 0x07, inicial 0) de comando, n y datos.
   Los valores de las respuestas van partidos en dos bytes: valor = alto * 16 + bajo. */
#ifndef PLACA_H
#define PLACA_H

#define PLACA_CABECERA 0xAA
#define PLACA_TRAMA_MAXIMA (3 + 255 + 1)

/* Bits del convertidor A/D: 10 (0-1023) o 12 (0-4095). */
extern int placa_bits;

unsigned char placa_crc(const unsigned char *trama, int largo);
/* Responde a una petición completa; usb elige el orden de datos de las órdenes de la placa USB.
   Devuelve el largo de la respuesta, o 0 si la petición no es válida (la placa calla). */
int placa_responde(const unsigned char *peticion, unsigned char *respuesta, int usb);

#endif
