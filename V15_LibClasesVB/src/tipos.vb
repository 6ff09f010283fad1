Option Strict On
Option Explicit On 

''' <summary>
''' Groups a position, a search pattern and RichTextBoxFinds flags, which together are the inputs
''' RichTextBox.Find takes.
''' </summary>
Public Structure udtParametrosBusqueda
    Dim lngUltimaPosicion As Long
    Dim strPatronBusqueda As String
    Dim udtOpcionesBusqueda As RichTextBoxFinds
End Structure

Public Enum enuInvocaBusqueda
    gVentanaBusqueda
    gVentanaReemplazar
    gVentanaSiguiente
End Enum

Public Enum enuNivelLog
    gNinguno
    gBajo
    gMedio
    gAlto
End Enum


Public Enum enuGraficosDistribucion
    gLongitud
    gAnchura
    gMixta
End Enum

Public Enum enuGraficoDinamicoTipos
    gAnalogico
    gDigital
End Enum


Public Enum enuEscalaTemporal
    gSegundos
    gMinutos
    gHoras
    gDias
    gUnidades
End Enum

''' <summary>
''' Underlying values run 0-20 in declaration order. clrNumeroColor maps by member, not by number.
''' </summary>
Public Enum enuColores
    gRED
    gBLUE
    gGREEN
    gCYAN
    gMAGENTA
    gBROWN
    gGRAY
    gYELLOW
    gDarkBLUE
    gDarkCYAN
    gDarkRed
    gDarkGray
    gPaleTurquoise
    gPALEGREEN
    gCadetBlue
    gWHITE
    gBLACK
    gLIGHTBLUE
    gLIGHTCYAN
    gLIGHTGREEN
    gSalmon

End Enum
