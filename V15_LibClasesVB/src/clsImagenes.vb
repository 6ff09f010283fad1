' Loads a fixed set of icons and pictures from a folder given at construction and hands them to
' the rest of the program. The constructor sets the image sizes, stores the folder, then fills a
' 16-pixel and a 32-pixel ImageList by calling proIcoIcono16 and proIcoIcono32 once per enum
' member, in enum order. proImgIcono16 and proImgIcono32 later index those lists by enum value, so
' the order of the Add calls must match the enum order. bmpImagen, iconImagen, proIcoIcono16,
' proIcoIcono32 and proImgImagen read from disk again on each call instead of using the lists.
' Load failures during construction are not thrown to the caller; they are appended to the
' clsError passed in.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging

Public Class clsImagenes
'---------------
'   Constantes
'---------------
Private Const CONST_DESCRIPTOR_FORMULARIO As String = "clsIma"
''' <summary>
''' Prefix for the messages added by both loading methods, so a failure in either one is reported
''' with this same text followed by the exception message.
''' </summary>
Private Const CONST_ERROR_0 As String = "clsIma-Acceso al método: subCargaImagenes->"
'------------
'   Enums
'------------
Public Enum enuImagenes
''' <summary>
''' Used only by proImgImagen, which maps each member to a file name through its Select Case; these
''' values are never used as list indexes.
''' </summary>
gLogotipoAplicacion
gAutor1
gAutor2
gUniversidad
gFacultad
gDistribucionNormal
gDistribucionBinomial
gDistribucionFSndecor
gDistribucionPoisson
gDistribucionJIPearson
gDistribucionTStudent
gAsistente
''' <summary>
''' Set explicitly to 13 while gAsistente is 11, so no member has the value 12.
''' </summary>
gAutor3 = 13
End Enum
Public Enum enuIconos16
''' <summary>
''' Values run from 0 to 53 and double as indexes into the 16-pixel list, so a new member must go at
''' the end, with a Case in proIcoIcono16 and an Add call in the same position in
''' subCargaImagenes16.
''' </summary>
gSalir
gNuevo
gAbrir
gPropiedades
gImprimir
gInica
gGraba
gPara
gRefrescar
gTest
gAtras
gIniciaX
gAtrasX
gPropiedadesMotor
gIniciaMotor
gGrabaMotor
gParaMotor
gCerrar
gGuardar
gGuardarComo
gCopiar
gCortar
gDeshacer
gBuscar
gPegar
gHorizontal
gVertical
gVistaPreliminar
gGrabaciones
gGrafico
gCursores
gPropiedadesImpresion
gPropiedadesCanales
gTimer
gUnidad
gCarpetaSeleccionada
gCarpeta
gZoom
gInterrogante
gExcel
gAccess
gCursoresNegados
gCancelar
gAceptar
gDispParalelo
gDispUSBDRV
gDispGrabacion
gDispUSBHID
gDispSerie
gDispSimulacion
gModoDemanda
gModoInstantaneo
gPausa
gZoomNegado
End Enum
''' <summary>
''' Values are consecutive from zero, in the order of the Add calls in subCargaImagenes32, since
''' proImgIcono32 uses them as list indexes. File names come from the Select Case in
''' proIcoIcono32, not from these values, e.g. gModoInstantaneo = 2 loads ICO32003.ICO.
''' </summary>
Public Enum enuIconos32
gModoGeneral
gModoDemanda
gModoInstantaneo
gSimulacion
gParalelo
gSerie
gPregunta
gAtencion
gDigital
gUsb
End Enum
'-------------
'   Variables
'-------------
Private _strDirectorio As String
''' <summary>
''' Filled once by subCargaImagenes16 from the constructor. proListaImagenes16 returns this same
''' instance, so a caller that adds or removes images shifts the indexes that proImgIcono16 relies
''' on.
''' </summary>
Private WithEvents _ilsImagenes16 As New ImageList
Private WithEvents _ilsImagenes32 As New ImageList

''' <summary>
''' Every file path in the class is built as strDirectorio, a backslash and a file name, so the
''' folder should be passed without a trailing separator. clsError collects any load messages; the
''' constructor itself does not throw for a missing icon.
''' </summary>
Public Sub New(ByVal strDirectorio As String, ByRef clsError As clsError)
MyBase.New()
'
_ilsImagenes16.ImageSize = New Size(16, 16)
_ilsImagenes32.ImageSize = New Size(32, 32)
' Only the 16-pixel list gets a transparent colour; the 32-pixel list keeps its default.
_ilsImagenes16.TransparentColor = Color.Transparent
'
_strDirectorio = strDirectorio
' The 16-pixel list is loaded first. Each loader catches its own errors, so a failure in the first
' one still lets the second run.
subCargaImagenes16(clsError)
subCargaImagenes32(clsError)
'
End Sub
Private Sub subCargaImagenes16(ByRef clsError As clsError)
Try
    With Me
        '=== salir
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gSalir))
        '=== nuevo
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gNuevo))
        '=== abrir
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gAbrir))
        '=== propiedades
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPropiedades))
        '=== imprimir
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gImprimir))
        '=== inicia
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gInica))
        '=== graba
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGraba))
        '=== para
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPara))
        '=== refrescar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gRefrescar))
        '=== test
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gTest))
        '=== atrás
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gAtras))
        '=== inicia experto
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gIniciaX))
        '=== atrás experto
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gAtrasX))
        '=== propiedades motor
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPropiedadesMotor))
        '=== inicia motor
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gIniciaMotor))
        '=== graba motor
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGrabaMotor))
        '=== para motor
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gParaMotor))
        '=== cerrar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCerrar))
        '=== guardar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGuardar))
        '=== guardar como
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGuardarComo))
        '=== copiar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCopiar))
        '=== cortar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCortar))
        '=== deshacer
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDeshacer))
        '=== buscar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gBuscar))
        '=== pegar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPegar))
        '=== horizontal
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gHorizontal))
        '=== Vertical
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gVertical))
        '=== Vista preliminar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gVistaPreliminar))
        '=== grabaciones
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGrabaciones))
        '=== gráfico
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gGrafico))
        '=== cursores
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCursores))
        '=== propiedadesImpresión
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPropiedadesImpresion))
        '=== propiedadesCanales
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPropiedadesCanales))
        '=== temporizador
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gTimer))
        '=== unidad
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gUnidad))
        '=== carpetaAbierta
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCarpetaSeleccionada))
        '=== carpetaCerrada
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCarpeta))
        '=== zoom
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gZoom))
        '=== interrogante
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gInterrogante))
        '=== excel
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gExcel))
        '=== access
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gAccess))
        '=== cursorProhibido
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCursoresNegados))
        '=== cancelar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gCancelar))
        '=== aceptar
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gAceptar))
        '=== disp. paralelo (SiAdc_2)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispParalelo))
        '=== disp. paralelo (SiUsb_DRV)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispUSBDRV))
        '=== disp. paralelo (DIAG_WIN)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispGrabacion))
        '=== disp. paralelo (Hid)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispUSBHID))
        '=== disp. serie (MSCOMM32)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispSerie))
        '=== simulación (SIM)
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gDispSimulacion))
        '=== Modo demanda
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gModoDemanda))
        '=== Modo instantaneo
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gModoInstantaneo))
        '=== Pausa
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gPausa))
        '=== Zoom negado
        _ilsImagenes16.Images.Add(.proIcoIcono16(enuIconos16.gZoomNegado))


        '
    End With
Catch excepSys As Exception
    ' The message goes into the caller's clsError and the method returns normally, leaving the
    ' list partly filled.
    clsError.subAnadeMensaje(CONST_ERROR_0 & excepSys.Message)
End Try
End Sub
''' <summary>
''' Adds the 32-pixel icons in the order of enuIconos32, so that list index equals enum value. A
''' failure stops the remaining Add calls in the same way as in subCargaImagenes16.
''' </summary>
Private Sub subCargaImagenes32(ByRef clsError As clsError)
Try
    With Me
        '=== modo de adquisición general
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gModoGeneral))
        '=== modo de adquisición demanda
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gModoDemanda))
        '=== modo de adquisición instantaneo
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gModoInstantaneo))
        '=== simulacion
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gSimulacion))
        '=== paralelo
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gParalelo))
        '=== serie
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gSerie))
        '=== pregunta
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gPregunta))
        '=== atención
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gAtencion))
        '=== gDigital
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gDigital))
        '=== gUsb
        _ilsImagenes32.Images.Add(.proIcoIcono32(enuIconos32.gUsb))




        '
    End With
Catch excepSys As Exception
    ' The same prefix as the 16-pixel loader is used, so the message text does not tell which list
    ' failed.
    clsError.subAnadeMensaje(CONST_ERROR_0 & excepSys.Message)
End Try
End Sub
''' <summary>
''' strImagen is a file name relative to the icon folder. The file is read into memory (a path
''' given to GDI+ as is would keep its backslashes under Mono), and the caller owns the Bitmap.
''' The second argument turns on colour management.
''' </summary>
Public Function bmpImagen(ByVal strImagen As String) As Bitmap
' Nothing here catches errors: a missing or unreadable file raises the IO or GDI+ exception to the
' caller.
bmpImagen = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(_strDirectorio & "\" & strImagen)), True)
End Function
Public Function iconImagen(ByVal strIcono As String) As Icon
' Unlike bmpImagen, the path goes straight to the Icon constructor instead of through a memory
' stream; the new Icon belongs to the caller.
iconImagen = New Icon(_strDirectorio & "\" & strIcono)
End Function
Public ReadOnly Property proListaImagenes16() As ImageList
Get
    ' Returns the list object itself, the same one proImgIcono16 reads from.
    proListaImagenes16 = _ilsImagenes16
End Get
End Property
Public ReadOnly Property proListaImagenes32() As ImageList
Get
    proListaImagenes32 = _ilsImagenes32
End Get
End Property
Public ReadOnly Property proDirectorio() As String
Get
    ' The folder exactly as given to the constructor, without a trailing backslash added.
    proDirectorio = _strDirectorio
End Get
End Property
''' <summary>
''' As the default property, an instance can be indexed directly with an enuIconos16 value. A new
''' Icon is read from disk on every call from ICO16nnn.ICO, where nnn is the member's value padded
''' to three digits, so gCerrar (17) opens ICO16017.ICO. A value outside the enum matches no Case
''' and returns Nothing.
''' </summary>
Default Public ReadOnly Property proIcoIcono16(ByVal enuIcono As enuIconos16) As Icon
Get
    Dim icoIcono As Icon = Nothing
    '
    Select Case enuIcono
        Case enuIconos16.gSalir
            icoIcono = New Icon(_strDirectorio & "\ICO16000.ICO")
        Case enuIconos16.gNuevo
            icoIcono = New Icon(_strDirectorio & "\ICO16001.ICO")
        Case enuIconos16.gAbrir
            icoIcono = New Icon(_strDirectorio & "\ICO16002.ICO")
        Case enuIconos16.gPropiedades
            icoIcono = New Icon(_strDirectorio & "\ICO16003.ICO")
        Case enuIconos16.gImprimir
            icoIcono = New Icon(_strDirectorio & "\ICO16004.ICO")
        Case enuIconos16.gInica
            icoIcono = New Icon(_strDirectorio & "\ICO16005.ICO")
        Case enuIconos16.gGraba
            icoIcono = New Icon(_strDirectorio & "\ICO16006.ICO")
        Case enuIconos16.gPara
            icoIcono = New Icon(_strDirectorio & "\ICO16007.ICO")
        Case enuIconos16.gRefrescar
            icoIcono = New Icon(_strDirectorio & "\ICO16008.ICO")
        Case enuIconos16.gTest
            icoIcono = New Icon(_strDirectorio & "\ICO16009.ICO")
        Case enuIconos16.gAtras
            icoIcono = New Icon(_strDirectorio & "\ICO16010.ICO")
        Case enuIconos16.gIniciaX
            icoIcono = New Icon(_strDirectorio & "\ICO16011.ICO")
        Case enuIconos16.gAtrasX
            icoIcono = New Icon(_strDirectorio & "\ICO16012.ICO")
        Case enuIconos16.gPropiedadesMotor
            icoIcono = New Icon(_strDirectorio & "\ICO16013.ICO")
        Case enuIconos16.gIniciaMotor
            icoIcono = New Icon(_strDirectorio & "\ICO16014.ICO")
        Case enuIconos16.gGrabaMotor
            icoIcono = New Icon(_strDirectorio & "\ICO16015.ICO")
        Case enuIconos16.gParaMotor
            icoIcono = New Icon(_strDirectorio & "\ICO16016.ICO")
        Case enuIconos16.gCerrar
            icoIcono = New Icon(_strDirectorio & "\ICO16017.ICO")
        Case enuIconos16.gGuardar
            icoIcono = New Icon(_strDirectorio & "\ICO16018.ICO")
        Case enuIconos16.gGuardarComo
            icoIcono = New Icon(_strDirectorio & "\ICO16019.ICO")
        Case enuIconos16.gCopiar
            icoIcono = New Icon(_strDirectorio & "\ICO16020.ICO")
        Case enuIconos16.gCortar
            icoIcono = New Icon(_strDirectorio & "\ICO16021.ICO")
        Case enuIconos16.gDeshacer
            icoIcono = New Icon(_strDirectorio & "\ICO16022.ICO")
        Case enuIconos16.gBuscar
            icoIcono = New Icon(_strDirectorio & "\ICO16023.ICO")
        Case enuIconos16.gPegar
            icoIcono = New Icon(_strDirectorio & "\ICO16024.ICO")
        Case enuIconos16.gHorizontal
            icoIcono = New Icon(_strDirectorio & "\ICO16025.ICO")
        Case enuIconos16.gVertical
            icoIcono = New Icon(_strDirectorio & "\ICO16026.ICO")
        Case enuIconos16.gVistaPreliminar
            icoIcono = New Icon(_strDirectorio & "\ICO16027.ICO")
        Case enuIconos16.gGrabaciones
            icoIcono = New Icon(_strDirectorio & "\ICO16028.ICO")
        Case enuIconos16.gGrafico
            icoIcono = New Icon(_strDirectorio & "\ICO16029.ICO")
        Case enuIconos16.gCursores
            icoIcono = New Icon(_strDirectorio & "\ICO16030.ICO")
        Case enuIconos16.gPropiedadesImpresion
            icoIcono = New Icon(_strDirectorio & "\ICO16031.ICO")
        Case enuIconos16.gPropiedadesCanales
            icoIcono = New Icon(_strDirectorio & "\ICO16032.ICO")
        Case enuIconos16.gTimer
            icoIcono = New Icon(_strDirectorio & "\ICO16033.ICO")
        Case enuIconos16.gUnidad
            icoIcono = New Icon(_strDirectorio & "\ICO16034.ICO")
        Case enuIconos16.gCarpetaSeleccionada
            icoIcono = New Icon(_strDirectorio & "\ICO16035.ICO")
        Case enuIconos16.gCarpeta
            icoIcono = New Icon(_strDirectorio & "\ICO16036.ICO")
        Case enuIconos16.gZoom
            icoIcono = New Icon(_strDirectorio & "\ICO16037.ICO")
        Case enuIconos16.gInterrogante
            icoIcono = New Icon(_strDirectorio & "\ICO16038.ICO")
        Case enuIconos16.gExcel
            icoIcono = New Icon(_strDirectorio & "\ICO16039.ICO")
        Case enuIconos16.gAccess
            icoIcono = New Icon(_strDirectorio & "\ICO16040.ICO")
        Case enuIconos16.gCursoresNegados
            icoIcono = New Icon(_strDirectorio & "\ICO16041.ICO")
        Case enuIconos16.gCancelar
            icoIcono = New Icon(_strDirectorio & "\ICO16042.ICO")
        Case enuIconos16.gAceptar
            icoIcono = New Icon(_strDirectorio & "\ICO16043.ICO")
        Case enuIconos16.gDispParalelo
            icoIcono = New Icon(_strDirectorio & "\ICO16044.ICO")
        Case enuIconos16.gDispUSBDRV
            icoIcono = New Icon(_strDirectorio & "\ICO16045.ICO")
        Case enuIconos16.gDispGrabacion
            icoIcono = New Icon(_strDirectorio & "\ICO16046.ICO")
        Case enuIconos16.gDispUSBHID
            icoIcono = New Icon(_strDirectorio & "\ICO16047.ICO")
        Case enuIconos16.gDispSerie
            icoIcono = New Icon(_strDirectorio & "\ICO16048.ICO")
        Case enuIconos16.gDispSimulacion
            icoIcono = New Icon(_strDirectorio & "\ICO16049.ICO")
        Case enuIconos16.gModoDemanda
            icoIcono = New Icon(_strDirectorio & "\ICO16050.ICO")
        Case enuIconos16.gModoInstantaneo
            icoIcono = New Icon(_strDirectorio & "\ICO16051.ICO")
        Case enuIconos16.gPausa
            icoIcono = New Icon(_strDirectorio & "\ICO16052.ICO")
        Case enuIconos16.gZoomNegado
            icoIcono = New Icon(_strDirectorio & "\ICO16053.ICO")

    End Select
    proIcoIcono16 = icoIcono
End Get
End Property
''' <summary>
''' Reads a new Icon from disk on every call, as proIcoIcono16 does, and returns Nothing for a value
''' that matches no Case. File numbers here do not always equal the enum value.
''' </summary>
Public ReadOnly Property proIcoIcono32(ByVal enuIcono As enuIconos32) As Icon
Get
    Dim icoIcono As Icon = Nothing
    '
    Select Case enuIcono
        Case enuIconos32.gModoGeneral
            icoIcono = New Icon(_strDirectorio & "\ICO32000.ICO")
        Case enuIconos32.gModoDemanda
            icoIcono = New Icon(_strDirectorio & "\ICO32001.ICO")
        Case enuIconos32.gModoInstantaneo
            icoIcono = New Icon(_strDirectorio & "\ICO32003.ICO")
        Case enuIconos32.gSimulacion
            icoIcono = New Icon(_strDirectorio & "\ICO32004.ICO")
        Case enuIconos32.gParalelo
            icoIcono = New Icon(_strDirectorio & "\ICO32005.ICO")
        Case enuIconos32.gSerie
            icoIcono = New Icon(_strDirectorio & "\ICO32006.ICO")
        Case enuIconos32.gPregunta
            icoIcono = New Icon(_strDirectorio & "\ICO32007.ICO")
        Case enuIconos32.gAtencion
            icoIcono = New Icon(_strDirectorio & "\ICO32008.ICO")
        Case enuIconos32.gDigital
            icoIcono = New Icon(_strDirectorio & "\ICO32009.ICO")
        Case enuIconos32.gUsb
            ' gUsb has the value 9 but loads ICO32011, and no member loads ICO32002 or ICO32010.
            icoIcono = New Icon(_strDirectorio & "\ICO32011.ICO")
    End Select
    proIcoIcono32 = icoIcono
End Get
End Property
Public ReadOnly Property proImgIcono16(ByVal enuIcono As enuIconos16) As Image
Get
    ' Indexes the list by the enum's integer value, which relies on subCargaImagenes16 having
    ' added the icons in enum order. If loading stopped early, values past the failure are out of
    ' range and the ImageList indexer throws.
    proImgIcono16 = _ilsImagenes16.Images(enuIcono)
End Get
End Property
Public ReadOnly Property proImgIcono32(ByVal enuIcono As enuIconos32) As Image
Get
    ' The position is the enum value, not the file number. gUsb (9) returns the tenth image added,
    ' which came from ICO32011.
    proImgIcono32 = _ilsImagenes32.Images(enuIcono)
End Get
End Property
''' <summary>
''' Reads the picture from disk on each call through bmpImagen. gUniversidad and gFacultad
''' load PIC0005 and PIC0004, so file numbers do not follow enum order.
''' </summary>
Public ReadOnly Property proImgImagen(ByVal enuImagen As enuImagenes) As Image
Get
    Dim bmpImagen As Image = Nothing
    '
    Select Case enuImagen
        ' For most members the file number is the enum value plus one, e.g. gDistribucionPoisson
        ' (8) loads PIC0009. gAutor3 (13) loads PIC0013. The extension, GIF or JPG, is set per
        ' member.
        Case enuImagenes.gLogotipoAplicacion
            ' The local variable bmpImagen hides the method of the same name, so the call needs Me
            ' to reach the method instead of the variable.
            bmpImagen = Me.bmpImagen("PIC0001.GIF")
        Case enuImagenes.gAutor1
            bmpImagen = Me.bmpImagen("PIC0002.JPG")
        Case enuImagenes.gAutor2
            bmpImagen = Me.bmpImagen("PIC0003.JPG")
        Case enuImagenes.gAutor3
            bmpImagen = Me.bmpImagen("PIC0013.JPG")
        Case enuImagenes.gUniversidad
            bmpImagen = Me.bmpImagen("PIC0005.GIF")
        Case enuImagenes.gFacultad
            bmpImagen = Me.bmpImagen("PIC0004.GIF")
        Case enuImagenes.gDistribucionNormal
            bmpImagen = Me.bmpImagen("PIC0006.GIF")
        Case enuImagenes.gDistribucionBinomial
            bmpImagen = Me.bmpImagen("PIC0007.GIF")
        Case enuImagenes.gDistribucionFSndecor
            bmpImagen = Me.bmpImagen("PIC0008.GIF")
        Case enuImagenes.gDistribucionPoisson
            bmpImagen = Me.bmpImagen("PIC0009.GIF")
        Case enuImagenes.gDistribucionJIPearson
            bmpImagen = Me.bmpImagen("PIC0010.GIF")
        Case enuImagenes.gDistribucionTStudent
            bmpImagen = Me.bmpImagen("PIC0011.GIF")
        Case enuImagenes.gAsistente
            bmpImagen = Me.bmpImagen("PIC0012.JPG")
    End Select
    ' A value with no Case, such as the integer 12 converted to enuImagenes, returns Nothing. Any
    ' error reading a file is raised from bmpImagen to the caller rather than collected in a
    ' clsError.
    proImgImagen = bmpImagen
End Get
End Property
End Class
