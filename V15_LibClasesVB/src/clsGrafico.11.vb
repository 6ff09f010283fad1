#Region " Option, Imports, ... "

Option Strict On
Option Explicit On

Imports System.Drawing


#End Region

Partial Public Class clsGrafico

#Region " CONSTANTES "

    Public Enum enuCursoresPintado

        ''' <summary>
        ''' The members are numbered from 0 in declaration order (0, 1, 2). Inserting one in
        ''' between renumbers the rest.
        ''' </summary>
        gGridOff = 0

        gGridContinuo

        gGridDiscontinuo

    End Enum

    ''' <summary>
    ''' Indica la posición de pintado de los datos instantáneos.
    ''' </summary>
    '''<remarks></remarks>
    Public Enum enuDatosInstantaneosPintado

        gHorizontal = 0

        gVertical

    End Enum

    ''' <summary>
    ''' Indica la posición de pintado de los datos instantáneos.
    ''' </summary>
    '''<remarks></remarks>
    Public Enum enuDatosInstantaneosPosicion

        ''' <summary>
        ''' The corners run from 0 to 3 in this order.
        ''' </summary>
        gEsquinaSuperiorIzquierda = 0
        gEsquinaSuperiorDerecha
        gEsquinaInferiorIzquierda
        gEsquinaInferiorDerecha

    End Enum

    Public Enum enuGrupoEjes

        ''' <summary>
        ''' Eje horizontal.
        ''' </summary>
        gEjesX = 0

        ''' <summary>
        ''' Eje vertical.
        ''' </summary>
        gEjesY

    End Enum

    Public Enum enuImagenTipo

        ''' <summary>
        ''' The formats run from 0 for gBMP to 5 for gWMF. Any stored or compared integer value
        ''' depends on this order.
        ''' </summary>
        gBMP = 0

        gGIF

        gJPG

        gPNG

        gTIFF

        gWMF

    End Enum

    ''' <summary>
    ''' Tipo de scroll de la gráfica.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum enuScrollTipo

        gSaltos = 0 'Valor donde se realiza el salto hacia la derecha.
        gContinuo 'Valor de salto a la derecha equivalente al último punto a mostrar en la página. Si se sobrepasa el valor máximo del eje, se ajusta al máximo.

    End Enum


    ''' <summary>
    ''' gEstatico is 0, so a field of this type that is never assigned reads as a static chart.
    ''' </summary>
    Public Enum enuTipo

        ''' <summary>
        ''' No se actualiza automáticamente.
        ''' </summary>
        gEstatico = 0

        ''' <summary>
        ''' Adquisición de datos/Refresco lento.
        ''' </summary>
        gDinamico

        ''' <summary>
        ''' Adquisición de datos/Refresco rápido.
        ''' </summary>
        gDinamicoRapido

        ''' <summary>
        ''' Actograma estático.
        ''' </summary>
        gActogramaEstatico

        ''' <summary>
        ''' Actograma dinámico en tiempo real.
        ''' </summary>
        gActogramaDinamico

        ''' <summary>
        ''' DoublePlot estático.
        ''' </summary>
        gDoublePlotEstatico

        ''' <summary>
        ''' DoublePlot dinámico en tiempo real.
        ''' </summary>
        gDoublePlotDinamico

    End Enum

#End Region

#Region " EVENTOS "

    ''' <summary>
    ''' Se ha producido una actividad en el menú contextual del gráfico.
    ''' </summary>
    ''' <param name="objIdentificadorGrafico">Objeto del gráfico sobre el que se ha creado el menú contextual.</param>
    ''' <remarks></remarks>
    Public Delegate Sub evtActividadMenuContextualEventHandler(ByVal objIdentificadorGrafico As clsGrafico)

    ''' <summary>
    ''' Se ha producido un cambio en la escala de los cursores.
    ''' </summary>
    ''' <param name="objIdentificadorGrafico">Objeto del gráfico sobre el que se ha movido o modificado un cursor.</param>
    ''' <param name="e">Faculta al procedimiento que administra el evento para obtener información acerca de qué botón del mouse ha sido presionado, cuántas veces se hizo clic, la posición del mouse y cuánto el botón giró el mouse.</param>
    ''' <remarks></remarks>
    Public Delegate Sub evtCursoresModificadosEventHandler(ByVal objIdentificadorGrafico As clsGrafico, ByVal e As System.Windows.Forms.MouseEventArgs)

#End Region

#Region " ESTRUCTURAS "

    ''' <summary>
    ''' Estructura que refleja los valores de cada uno de los niveles de aproximación de los ejes, y las propiedades de los puntos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure udtZoomAproximacionNivel

        ''' <summary>
        ''' Fecha de la unidad base del eje.
        ''' Solo se trabaja este campo con fechas.
        ''' </summary>
        Public dtmEjeXUnidadesUnidadInicialFecha As Date
        ''' <summary>
        ''' The X and Y groups below hold the same fields, one set per axis, for each zoom
        ''' level.
        ''' </summary>
        Public dblEjeXUnidadesUnidadInicial As Double
        Public dblEjeXUnidadesUnidadFinal As Double
        Public shtEjeXUnidadesNumero As Short
        Public shtEjeXUnidadesNumeroDigitosPrecision As Short

        Public dtmEjeYUnidadesUnidadInicialFecha As Date
        Public dblEjeYUnidadesUnidadInicial As Double
        Public dblEjeYUnidadesUnidadFinal As Double
        Public shtEjeYUnidadesNumero As Short
        Public shtEjeYUnidadesNumeroDigitosPrecision As Short

    End Structure

#End Region

#Region " MENU CONTEXTUAL "

    ''' <summary>
    ''' Muestra el listado de los valores de las series visibles del gráfico.
    ''' </summary>
    ''' <param name="sender">Origen del evento.</param>
    ''' <param name="e">Información importante en relación con el evento.</param>
    ''' <remarks></remarks>
    Private Sub _mnuContListadoDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuContListadoDatos.Click

        ' Each click gets a fresh error object, so the check below sees only errors from this
        ' listing.
        Dim objError As New clsError

        subListadoValoresGrafico(objError)

        ' And evaluates both sides, so proHayErrores is read even when proMensajesErrores is
        ' False. The dialog appears only when both are True.
        If proMensajesErrores And objError.proHayErrores Then

            ' The form is created just to show the error and no reference to it is kept.
            With New frmError

                .enuMuestraError("clsGra _mnuContListadoDatos_Click:", objError)

            End With

        End If

        ' Here listeners are notified after any error dialog has closed. The copy and save
        ' handlers notify them before showing it.
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

    End Sub

    ''' <summary>
    ''' Copia el gráfico al portapapeles.
    ''' </summary>
    ''' <param name="sender">Origen del evento.</param>
    ''' <param name="e">Información importante en relación con el evento.</param>
    ''' <remarks></remarks>
    Private Sub _mnuContCopiarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuContCopiarImagen.Click

        Dim objError As New clsError

        subImagenCopiaPortaPapeles(objError)

        ' The event is raised whether or not the copy failed, and before the error dialog is
        ' shown.
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

        If proMensajesErrores And objError.proHayErrores Then

            With New frmError

                .enuMuestraError("clsGra _mnuContCopiarImagen_Click:", objError)

            End With

        End If

    End Sub

    ''' <summary>
    ''' Guarda el gráfico a un fichero.
    ''' </summary>
    ''' <param name="sender">Origen del evento.</param>
    ''' <param name="e">Información importante en relación con el evento.</param>
    ''' <remarks></remarks>
    Private Sub _mnuContGuardarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuContGuardarImagen.Click

        Dim objError As New clsError

        subImagenGuardaComo(objError)

        ' As with copying, listeners are notified even after a failed save, before any error
        ' is reported.
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

        If proMensajesErrores And objError.proHayErrores Then

            With New frmError

                .enuMuestraError("clsGra _mnuContGuardarImagen_Click:", objError)

            End With

        End If

    End Sub

#End Region

End Class
