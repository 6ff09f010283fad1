/*
 * kernel32.c -> libkernel32.so
 * Sustituto bajo Mono de kernel32.dll de Windows para las funciones de ficheros INI que declara el
 * código (004 modModuloGeneral.vb, 004 clsSeguridad.vb, 005 clsDLLsImportadas.vb):
 *   GetPrivateProfileStringA   (As Integer: caracteres copiados)
 *   WritePrivateProfileStringA (As Long: distinto de 0 si se ha escrito)
 * Mono entrega y recoge las cadenas ANSI como UTF-8; la cuenta devuelta se usa como caracteres.
 * Ficheros: UTF-8 (con o sin BOM, CRLF o LF) y UTF-16LE con BOM, que se conserva al escribir.
 * Rutas: '\' pasa a '/', y cada tramo se busca sin distinguir mayúsculas (como MONO_IOMAP=all).
 * Mono devuelve cada cadena ByVal de un Declare a la variable de VB leyendo tantos bytes como
 * caracteres tenía: al terminar se deja en las cadenas de entrada un final UTF-8 completo (subProtege).
 */
#include <ctype.h>
#include <dirent.h>
#include <iconv.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

enum { ENC_UTF8, ENC_UTF8_BOM, ENC_UTF16 };

/* Posiciones halladas en el texto del fichero para una sección y clave */
typedef struct {
    long secIni, secFin;   /* inicio de la cabecera de la 1ª sección; tras su última línea no vacía */
    long linIni, linFin;   /* línea de la clave: inicio y fin del texto (sin el fin de línea) */
    long linSig;           /* inicio de la línea siguiente */
    long valIni, valFin;   /* valor sin blancos ni comillas */
} tBusqueda;

/* Convierte la ruta de Windows en ruta nativa, resolviendo mayúsculas tramo a tramo */
static void subRutaNativa(const char *strRuta, char *strSalida, size_t intTam)
{
    size_t i, o = 0;
    char *comp = strSalida;

    for (i = 0; strRuta[i] && o + 1 < intTam; i++)
        strSalida[o++] = strRuta[i] == '\\' ? '/' : strRuta[i];
    strSalida[o] = 0;

    while (*comp) {
        char *fin, sep = 0, ant = 0;
        const char *padre = ".";
        DIR *d;
        struct dirent *e;

        while (*comp == '/') comp++;
        if (!*comp) break;
        fin = strchr(comp, '/');
        if (fin) { sep = *fin; *fin = 0; }
        if (access(strSalida, F_OK) != 0) {
            if (comp > strSalida) {
                ant = comp[-1]; comp[-1] = 0;
                padre = (comp - 1 == strSalida) ? "/" : strSalida;
            }
            d = opendir(padre);
            if (comp > strSalida) comp[-1] = ant;
            if (d) {
                while ((e = readdir(d)) != NULL)
                    if (strcasecmp(e->d_name, comp) == 0) { memcpy(comp, e->d_name, strlen(comp)); break; }
                closedir(d);
            }
        }
        if (!fin) break;
        *fin = sep;
        comp = fin;
    }
}

/* Lee el fichero entero como texto UTF-8; NULL si no existe */
static char *fntLeeFichero(const char *strRuta, size_t *lngLargo, int *enuCodif)
{
    FILE *f = fopen(strRuta, "rb");
    char *buf, *txt;
    long n;

    if (!f) return NULL;
    fseek(f, 0, SEEK_END); n = ftell(f); fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    if (!buf || fread(buf, 1, n, f) != (size_t)n) { fclose(f); free(buf); return NULL; }
    fclose(f);
    buf[n] = 0;
    *enuCodif = ENC_UTF8;

    if (n >= 2 && (unsigned char)buf[0] == 0xFF && (unsigned char)buf[1] == 0xFE) {
        iconv_t cd = iconv_open("UTF-8", "UTF-16LE");
        size_t ent = n - 2, sal = (size_t)n * 2 + 1;
        char *pe = buf + 2, *ps;
        txt = ps = malloc(sal);
        iconv(cd, &pe, &ent, &ps, &sal);
        iconv_close(cd);
        *ps = 0;
        *lngLargo = ps - txt;
        *enuCodif = ENC_UTF16;
        free(buf);
        return txt;
    }
    if (n >= 3 && memcmp(buf, "\xEF\xBB\xBF", 3) == 0) {
        memmove(buf, buf + 3, n - 2);
        n -= 3;
        *enuCodif = ENC_UTF8_BOM;
    }
    *lngLargo = n;
    return buf;
}

/* Escribe el texto UTF-8 en la codificación que tenía el fichero */
static int blnEscribeFichero(const char *strRuta, const char *txt, size_t lngLargo, int enuCodif)
{
    FILE *f = fopen(strRuta, "wb");
    int ok;

    if (!f) return 0;
    if (enuCodif == ENC_UTF16) {
        iconv_t cd = iconv_open("UTF-16LE", "UTF-8");
        size_t ent = lngLargo, sal = lngLargo * 2 + 2;
        char *pe = (char *)txt, *buf = malloc(sal), *ps = buf;
        iconv(cd, &pe, &ent, &ps, &sal);
        iconv_close(cd);
        ok = fwrite("\xFF\xFE", 1, 2, f) == 2 && fwrite(buf, 1, ps - buf, f) == (size_t)(ps - buf);
        free(buf);
    } else {
        ok = (enuCodif != ENC_UTF8_BOM || fwrite("\xEF\xBB\xBF", 1, 3, f) == 3) &&
             fwrite(txt, 1, lngLargo, f) == lngLargo;
    }
    return fclose(f) == 0 && ok;
}

/* Compara sin distinguir mayúsculas: ASCII y letras latinas acentuadas (U+00C0..U+00DE en UTF-8) */
static int blnIguales(const char *a, size_t na, const char *b)
{
    size_t i;
    if (strlen(b) != na) return 0;
    for (i = 0; i < na; i++) {
        unsigned char x = a[i], y = b[i];
        if (i > 0 && (unsigned char)a[i - 1] == 0xC3) {
            if (x >= 0x80 && x <= 0x9E && x != 0x97) x += 0x20;
            if (y >= 0x80 && y <= 0x9E && y != 0x97) y += 0x20;
        } else {
            x = tolower(x); y = tolower(y);
        }
        if (x != y) return 0;
    }
    return 1;
}

static void subRecorta(const char *t, long *ini, long *fin)
{
    while (*ini < *fin && (t[*ini] == ' ' || t[*ini] == '\t')) (*ini)++;
    while (*fin > *ini && (t[*fin - 1] == ' ' || t[*fin - 1] == '\t')) (*fin)--;
}

/* Recorre las líneas: la primera sección y la primera clave que coinciden */
static void subBusca(const char *t, long n, const char *strSeccion, const char *strClave, tBusqueda *b)
{
    long pos = 0;
    int blnEnSeccion = 0, blnEnPrimera = 0;

    b->secIni = b->secFin = b->linIni = -1;
    while (pos < n) {
        long ini = pos, fin, finBruto, sig;
        while (pos < n && t[pos] != '\r' && t[pos] != '\n') pos++;
        fin = finBruto = pos;
        if (pos < n && t[pos] == '\r') pos++;
        if (pos < n && t[pos] == '\n') pos++;
        sig = pos;
        subRecorta(t, &ini, &fin);
        if (ini == fin) continue;
        if (t[ini] == '[') {
            long ni = ini + 1, nf = ni;
            while (nf < fin && t[nf] != ']') nf++;
            subRecorta(t, &ni, &nf);
            blnEnSeccion = blnIguales(t + ni, nf - ni, strSeccion);
            blnEnPrimera = blnEnSeccion && b->secIni < 0;
            if (blnEnPrimera) { b->secIni = ini; b->secFin = sig; }
        } else if (blnEnSeccion) {
            long ki = ini, kf = ini;
            if (blnEnPrimera) b->secFin = sig;
            while (kf < fin && t[kf] != '=') kf++;
            if (kf == fin || b->linIni >= 0 || !strClave) continue;
            b->valIni = kf + 1; b->valFin = fin;
            subRecorta(t, &ki, &kf);
            if (!blnIguales(t + ki, kf - ki, strClave)) continue;
            b->linIni = ini; b->linFin = finBruto; b->linSig = sig;
            subRecorta(t, &b->valIni, &b->valFin);
            if (b->valFin - b->valIni >= 2 && (t[b->valIni] == '"' || t[b->valIni] == '\'') &&
                t[b->valFin - 1] == t[b->valIni]) { b->valIni++; b->valFin--; }
        }
    }
}

/* Caracteres UTF-16 que ocupa un texto UTF-8 (lo que cuenta la cadena de .NET) */
static int intCaracteres(const char *s, size_t n)
{
    int c = 0;
    size_t i;
    for (i = 0; i < n; i++) {
        unsigned char x = s[i];
        if ((x & 0xC0) != 0x80) c += x >= 0xF0 ? 2 : 1;
    }
    return c;
}

/* Que los primeros bytes que Mono vuelve a leer (tantos como caracteres) no corten un carácter */
static void subProtege(const char *s)
{
    char *t = (char *)s;
    size_t n, i = 0, largo;

    if (!t) return;
    n = intCaracteres(t, strlen(t));
    while (i < n) {
        unsigned char x = t[i];
        largo = x >= 0xF0 ? 4 : x >= 0xE0 ? 3 : x >= 0xC0 ? 2 : 1;
        if (i + largo > n) memset(t + i, '?', n - i);
        i += largo;
    }
}

int GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpDefault,
                             char *lpReturnedString, int nSize, const char *lpFileName)
{
    char strRuta[4096];
    const char *origen = lpDefault ? lpDefault : "";
    size_t n = strlen(origen);
    char *txt = NULL;
    size_t lngLargo;
    int enuCodif;
    tBusqueda b;

    if (!lpReturnedString || nSize <= 0) nSize = 0;
    while (n > 0 && origen[n - 1] == ' ') n--;

    if (lpAppName && lpKeyName && lpFileName) {
        subRutaNativa(lpFileName, strRuta, sizeof strRuta);
        txt = fntLeeFichero(strRuta, &lngLargo, &enuCodif);
        if (txt) {
            subBusca(txt, (long)lngLargo, lpAppName, lpKeyName, &b);
            if (b.linIni >= 0) { origen = txt + b.valIni; n = b.valFin - b.valIni; }
        }
    }

    /* como mucho nSize-1 bytes, sin partir un carácter */
    if (nSize == 0) n = 0;
    else {
        if (n > (size_t)nSize - 1) {
            n = nSize - 1;
            while (n > 0 && ((unsigned char)origen[n] & 0xC0) == 0x80) n--;
        }
        memcpy(lpReturnedString, origen, n);
        lpReturnedString[n] = 0;
        n = intCaracteres(lpReturnedString, n);
    }
    free(txt);
    subProtege(lpAppName); subProtege(lpKeyName); subProtege(lpDefault); subProtege(lpFileName);
    return (int)n;
}

int64_t WritePrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpString,
                                   const char *lpFileName)
{
    char strRuta[4096];
    char *txt, *nuevo, *p;
    size_t lngLargo = 0, lngCab, lngResto;
    const char *sufijo;
    int enuCodif = ENC_UTF8, ok;
    tBusqueda b;

    if (!lpAppName || !lpFileName) {
        subProtege(lpKeyName); subProtege(lpString);
        return 0;
    }
    subRutaNativa(lpFileName, strRuta, sizeof strRuta);
    txt = fntLeeFichero(strRuta, &lngLargo, &enuCodif);
    if (!txt) { txt = calloc(1, 1); lngLargo = 0; }
    subBusca(txt, (long)lngLargo, lpAppName, lpKeyName, &b);

    nuevo = malloc(lngLargo + strlen(lpAppName) + (lpKeyName ? strlen(lpKeyName) : 0) +
                   (lpString ? strlen(lpString) : 0) + 16);
    p = nuevo;
    if (!lpKeyName) {
        /* sin clave: se borra la sección */
        lngCab = b.secIni >= 0 ? (size_t)b.secIni : lngLargo;
        lngResto = b.secIni >= 0 ? (size_t)b.secFin : lngLargo;
    } else if (b.linIni >= 0) {
        /* la clave existe: se sustituye la línea (o se borra si no hay valor) */
        lngCab = b.linIni;
        lngResto = lpString ? (size_t)b.linFin : (size_t)b.linSig;
    } else {
        /* clave nueva: tras la última línea de la sección, o sección nueva al final */
        lngCab = lngResto = b.secIni >= 0 ? (size_t)b.secFin : lngLargo;
    }
    memcpy(p, txt, lngCab); p += lngCab;
    if (lpKeyName && lpString) {
        if (lngCab > 0 && txt[lngCab - 1] != '\n' && txt[lngCab - 1] != '\r' && b.linIni < 0)
            p += sprintf(p, "\r\n");
        if (b.secIni < 0) p += sprintf(p, "[%s]\r\n", lpAppName);
        p += sprintf(p, "%s=%s%s", lpKeyName, lpString, b.linIni >= 0 ? "" : "\r\n");
    }
    sufijo = txt + lngResto;
    memcpy(p, sufijo, lngLargo - lngResto); p += lngLargo - lngResto;

    ok = blnEscribeFichero(strRuta, nuevo, p - nuevo, enuCodif);
    free(nuevo);
    free(txt);
    subProtege(lpAppName); subProtege(lpKeyName); subProtege(lpString); subProtege(lpFileName);
    return ok ? 1 : 0;
}
