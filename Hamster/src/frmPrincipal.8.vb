' Handles the main form's toolbar and menu clicks: each click changes some form state and then
' calls a shared update, print or acquisition routine. The file also declares the cage and
' background enumerations, three properties that keep menu check marks in step with their values,
' and the per-cage data structure. Toggle flags for the counter traces, signal traces, cursor and
' zoom are flipped here and read by the matching Actualiza routines, and cursor and zoom are kept
' mutually exclusive. Most handlers create their own clsError, pass it through every call in the
' click, and show frmError once at the end if anything was recorded. Background and properties
' changes must adjust both cages' counter and signal charts before the refresh calls redraw them.
Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsMensajes
Imports V15_LibClasesVB.clsHora
Imports V15_LibreriaDispositivos
Imports V15_LibreriaDispositivos.clsUSBFTDI2XX

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Constantes"
    '**************************************************************************************************
    'Constantes privadas del formulario
    '**************************************************************************************************
#End Region

#Region "Variables"
    '**************************************************************************************************
    'Variables privadas del formulario
    '**************************************************************************************************
#End Region

#Region "Controles"
#End Region

#Region "Eventos Propiedades"
    '**************************************************************************************************
    'Evento Click de Visualiza Jaula 1 (Object,EventArgs)
    '**************************************************************************************************
    Private Sub tsdbVisualizaJaulasJaula1_Click(sender As Object, e As EventArgs) Handles tsdbVisualizaJaulasJaula1.Click
        ' A new error collector is made for each click, so errors from earlier clicks never
        ' reappear here; the handlers below repeat this pattern.
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Only the selected-cage state is stored here, and subVisualizaJaulasActualiza rebuilds
        ' the view from it. gJaula1 has value 0, which matches index 0 of the per-cage arrays used
        ' elsewhere in this file.
        _enuVisualizaJaulaEstado = enuJaula.gJaula1

        ' The update receives clsErr, so any failure while rebuilding the view is collected rather
        ' than shown at once.
        subVisualizaJaulasActualiza(clsErr)

        ' The error form appears only after the update returns, and the first argument names this
        ' handler in the error text.
        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin tsdbVisualizaJaulasJaula1_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Jaula 2 (Object,EventArgs)
    '**************************************************************************************************
    Private Sub tsdbVisualizaJaulasJaula2_Click(sender As Object, e As EventArgs) Handles tsdbVisualizaJaulasJaula2.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' gJaula2 has value 1, which matches index 1 of the per-cage arrays.
        _enuVisualizaJaulaEstado = enuJaula.gJaula2

        subVisualizaJaulasActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin tsdbVisualizaJaulasJaula2_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Todas las Jaulas (Object,EventArgs)
    '**************************************************************************************************
    Private Sub tsdbVisualizaJaulasJaulaTodas_Click(sender As Object, e As EventArgs) Handles tsdbVisualizaJaulasJaulaTodas.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' gTodas has value 2, one past the two cage indexes, so any code that uses this state as
        ' an array index has to handle it as its own case.
        _enuVisualizaJaulaEstado = enuJaula.gTodas

        subVisualizaJaulasActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin tsdbVisualizaJaulasJaulaTodas_Click", clsErr)
        End If

    End Sub

    '**************************************************************************************************
    'Evento Click de Visualiza Comida (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaComida_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaComida.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Each click flips the stored flag, so two clicks restore the original state. The Comida,
        ' Rueda and Bebida flags all go to subVisualizaTrazosContadoresActualiza, which applies
        ' every counter flag together.
        _blnVisualizaTrazosComidaVisible = Not _blnVisualizaTrazosComidaVisible

        ' Only the counter charts are updated; the signal charts are left as they are.
        subVisualizaTrazosContadoresActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaComida_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Rueda (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaRueda_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaRueda.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same toggle as the Comida button, applied to the Rueda counter trace.
        _blnVisualizaTrazosRuedaVisible = Not _blnVisualizaTrazosRuedaVisible

        subVisualizaTrazosContadoresActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaRueda_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Bebida (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaBebida_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaBebida.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same toggle for the Bebida counter trace. All three counter flags are independent of
        ' each other, so any combination can be shown.
        _blnVisualizaTrazosBebidaVisible = Not _blnVisualizaTrazosBebidaVisible

        subVisualizaTrazosContadoresActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaBebida_Click", clsErr)
        End If


    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Temperatura (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaTemperatura_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaTemperatura.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Temperatura, Luz and Humedad are signal traces, so they go through
        ' subVisualizaTrazosSenalesActualiza instead of the counters update.
        _blnVisualizaTrazosTemperaturaVisible = Not _blnVisualizaTrazosTemperaturaVisible

        subVisualizaTrazosSenalesActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaTemperatura_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Luz (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaLuz_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaLuz.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same toggle for the Luz signal trace.
        _blnVisualizaTrazosLuzVisible = Not _blnVisualizaTrazosLuzVisible

        subVisualizaTrazosSenalesActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaLuz_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Humedad (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizaHumedad_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaHumedad.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same toggle for the Humedad signal trace.
        _blnVisualizaTrazosHumedadVisible = Not _blnVisualizaTrazosHumedadVisible

        subVisualizaTrazosSenalesActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizaHumedad_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Cursores (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizacionCursores_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaCursores.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Cursor and zoom are mutually exclusive. Turning the cursor on forces zoom off, while
        ' turning it off leaves zoom as it was. For example, with zoom on and cursor off, one
        ' click gives cursor on and zoom off, and a second click gives both off.
        _blnVisualizaCursorVisible = Not _blnVisualizaCursorVisible

        If _blnVisualizaCursorVisible Then _blnVisualizaZoomVisible = False

        ' A single update applies both flags, so it has to run after both are settled; calling it
        ' between the two assignments would draw a state where both are on.
        subVisualizaCursorZoomActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizacionCursores_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Zoom (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizacionZoom_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaZoom.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Mirror of the cursor handler: switching zoom on clears the cursor flag, and switching it
        ' off leaves the cursor alone.
        _blnVisualizaZoomVisible = Not _blnVisualizaZoomVisible

        If _blnVisualizaZoomVisible Then _blnVisualizaCursorVisible = False

        subVisualizaCursorZoomActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizacionZoom_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Visualiza Valores (Object,EventArgs)
    '**************************************************************************************************
    Private Sub cmdtbVisualizacionValores_Click(sender As Object, e As EventArgs) Handles cmdtbVisualizaValores.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' The listing of plotted values is produced by the page group object. The Visualiza
        ' Valores menu entry makes the same call, so the toolbar and the menu behave the same way.
        _clsVisualizaGraficoPaginaGrupo.subListadoValoresGrafico()

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin cmdtbVisualizacionValores_Click", clsErr)
        End If

    End Sub
#End Region

#Region "Eventos Menu"
    '**************************************************************************************************
    'Evento Click de Menu Grabar Imagen Como (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcGuardarImagenComo_Click(sender As Object, e As EventArgs) Handles mnuArcGuardarImagenComo.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Saving the image is delegated to the page group object, which receives clsErr so that
        ' its failures show in the form below.
        _clsVisualizaGraficoPaginaGrupo.subImagenGrabaComo(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuArcGuardarImagenComo_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Archivo Presentación Preliminar (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcPresentacionPreliminar_Click(sender As Object, e As EventArgs) Handles mnuArcPresentacionPreliminar.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' The print preview is handled by the same page group object that draws the charts.
        _clsVisualizaGraficoPaginaGrupo.subImprimeVistaPreliminar(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuArcPresentacionPreliminar_Click", clsErr)
        End If


    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Archivo Propiedades Impresion (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcPropiedadesImpresion_Click(sender As Object, e As EventArgs) Handles mnuArcPropiedadesImpresion.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Opens the print settings through the page group object; errors come back through clsErr.
        _clsVisualizaGraficoPaginaGrupo.subImprimePropiedades(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuArcPropiedadesImpresion_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Imprimir Dialogo (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcImprimirDialogo_Click(sender As Object, e As EventArgs) Handles mnuArcImprimirDialogo.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Printing with a dialog. It differs from mnuArcImprimir only in the page group method it
        ' calls.
        _clsVisualizaGraficoPaginaGrupo.subImprimeComo(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuArcImprimirDialogo_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Imprimir (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcImprimir_Click(sender As Object, e As EventArgs) Handles mnuArcImprimir.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Direct print through the page group object.
        _clsVisualizaGraficoPaginaGrupo.subImprime(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuArcImprimir_Click", clsErr)
        End If


    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Guarda Configuracion (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcGuardaConfiguracion_Click(sender As Object, e As EventArgs) Handles mnuArcGuardaConfiguracion.Click
        ' The flag is flipped through the property, not the field, so the setter also updates the
        ' menu check image.
        proGuardaDatos = Not proGuardaDatos
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Auto Iniciado (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcAutoIniciado_Click(sender As Object, e As EventArgs) Handles mnuArcAutoIniciado.Click
        ' Goes through the property for the same reason as proGuardaDatos: the setter keeps the
        ' menu icon in step with the value.
        proAutoIniciado = Not proAutoIniciado
    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Archivo Salir (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuArcSalir_Click(sender As Object, e As EventArgs) Handles mnuArcSalir.Click

        'Cierra la aplicación
        blnSalirAplicacion()

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Dispositivo Serie (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqDispositivoSerie_Click(sender As Object, e As EventArgs) Handles mnuAdqDispositivoSerie.Click
        ' Switches the acquisition source to the serial device; the recording entry below switches it
        ' to stored recordings.
        subAdqCambiaDispositivo(clsDispositivo.enuTipo.gSerie)
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Dispositivo Grabación (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqDispositivoGrabacion_Click(sender As Object, e As EventArgs) Handles mnuAdqDispositivoGrabacion.Click
        ' Same switch as the serial entry above, but with the recording device type.
        subAdqCambiaDispositivo(clsDispositivo.enuTipo.gGrabacion)
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Dispositivo Test (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqDispositivoTest_Click(sender As Object, e As EventArgs) Handles mnuAdqDispositivoTest.Click
        ' All the work, including any error handling, is done by subAdqDispositivosTest.
        subAdqDispositivosTest()
    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Inicia (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqInicia_Click(sender As Object, e As EventArgs) Handles mnuAdqInicia.Click
        ' Starting acquisition is delegated entirely to subAdqInicia.
        subAdqInicia()
    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Navegación Delante (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqNavDelante_Click(sender As Object, e As EventArgs) Handles mnuAdqNavDelante.Click
        ' Step forward through a recording by hand; any failure sends the acquisition into the
        ' stopped-by-error state below.
        Dim clsErr As New V15_LibClasesVB.clsError

        'Se procesa siguiente
        subGrabacionesManualDelante(clsErr)

        'Error
        If clsErr.proHayErrores Then

            'Estado error fuerza parada por error caso Para-Error
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.gParaError
            ' The log line is the current mode text, a hyphen, "Para-Error: " and then the
            ' collected error messages. The state is set to gParaError first, so the log and the
            ' state adjustment that follow both see the stopped state.
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-" & "Para-Error: " & clsErr.proTextoMensajes)
            ' Nothing is passed as the error collector, so this state adjustment cannot add
            ' anything to clsErr.
            subAdqAjustaEstado(Nothing)
            ' This stop reuses clsErr, which already holds the navigation error, so anything it
            ' records is reported together with that error in one form.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsErr) 'suelta el .DAT de la reproducción, como Para

            ' The error form is shown last, after the state, log and playback file have all been
            ' dealt with.
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuAdqNavDelante_Click", clsErr)

        End If
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Navegación Atrás (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqNavAtras_Click(sender As Object, e As EventArgs) Handles mnuAdqNavAtras.Click
        ' Step backward through a recording by hand; the error path below matches the forward
        ' handler step for step.
        Dim clsErr As New V15_LibClasesVB.clsError

        'Se procesa anterior
        subGrabacionesManualAtras(clsErr)

        'Error
        If clsErr.proHayErrores Then

            'Estado error fuerza parada por error caso Para-Error
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.gParaError
            ' Same log format as the forward case: mode text, hyphen, "Para-Error: " and the
            ' messages.
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-" & "Para-Error: " & clsErr.proTextoMensajes)
            ' This call also adjusts the form to the gParaError state without an error collector.
            subAdqAjustaEstado(Nothing)
            ' Stopping adds to the same clsErr, so both the navigation error and any stop error
            ' are shown together.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsErr) 'suelta el .DAT de la reproducción, como Para

            Dim frmE As New V15_LibClasesVB.frmError
            ' The handler name in the title tells forward and backward failures apart.
            frmE.enuMuestraError("frmPrin mnuAdqNavAtras_Click", clsErr)

        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Para (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqPara_Click(sender As Object, e As EventArgs) Handles mnuAdqPara.Click
        ' Stopping acquisition is delegated entirely to subAdqPara.
        subAdqPara()
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Propiedades (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqPropiedades_Click(sender As Object, e As EventArgs) Handles mnuAdqPropiedades.Click
        ' The acquisition properties dialog and what happens to its result live in
        ' subAdqPropiedades.
        subAdqPropiedades()
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Adquisicion Grabaciones (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAdqGrabaciones_Click(sender As Object, e As EventArgs) Handles mnuAdqGrabaciones.Click
        ' Managing the recordings is delegated entirely to subAdqGrabaciones.
        subAdqGrabaciones()
    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Visualiza Fondo Oscuro (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViMoFondoOscuro_Click(sender As Object, e As EventArgs) Handles mnuViMoFondoOscuro.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Setting the property first moves the menu check mark to the dark item; the charts are
        ' then adjusted and redrawn below.
        proFondo = enuFondo.gOscuro

        ' Indexes 0 and 1 are the two cages, and each chart is adjusted with its own cage's data,
        ' which carries that cage's trace colors.
        subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(0), _udtVisualizaJaulaDatos(0))
        subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(1), _udtVisualizaJaulaDatos(1))

        ' The signal charts are adjusted the same way, one per cage.
        subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(0), _udtVisualizaJaulaDatos(0))
        subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(1), _udtVisualizaJaulaDatos(1))

        ' Adjusting comes before refreshing, so the redraw uses the adjusted charts. All six calls
        ' share one clsErr and nothing checks it between them, so one failure does not stop the
        ' rest and every error shows in a single form.
        subVisualizaRefrescoGraficosContadores(clsErr)
        subVisualizaRefrescoGraficosSenales(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViMoFondoOscuro_Click", clsErr)
        End If


    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Visualiza Fondo Claro (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViMoFondoClaro_Click(sender As Object, e As EventArgs) Handles mnuViMoFondoClaro.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same sequence as the dark background handler, with the light value; the property setter
        ' moves the check mark to the light item.
        proFondo = enuFondo.gClaro

        ' Both cages are adjusted even if only one is on screen, so switching cages later still
        ' shows the new background.
        subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(0), _udtVisualizaJaulaDatos(0))
        subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(1), _udtVisualizaJaulaDatos(1))

        subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(0), _udtVisualizaJaulaDatos(0))
        subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(1), _udtVisualizaJaulaDatos(1))

        ' Counter charts are refreshed first, then signal charts, using the same collector.
        subVisualizaRefrescoGraficosContadores(clsErr)
        subVisualizaRefrescoGraficosSenales(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViMoFondoOscuro_Click", clsErr)
        End If

    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Visualiza Propiedades (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViPropiedades_Click(sender As Object, e As EventArgs) Handles mnuViPropiedades.Click
        Dim clsErr As New V15_LibClasesVB.clsError


        ' The dialog is built on the signals page object and is filled with the current numeric
        ' settings and both cages' colors before it is shown.
        Dim frmP As New frmVisualizaPropiedades(_clsVisualizaGraficoPaginaSenales)

        With frmP

            ' Unit counts, counter Y-axis limits and signal grid and zoom settings go in and, on
            ' OK, come back unchanged in meaning.
            .proContadoresNumeroUnidades = _shtVisualizaContadoresNumeroUnidades
            .proContadoresContadorMaximo = _sngVisualizaContadoresEjeYMaximo
            .proContadoresContadorMinimo = _sngVisualizaContadoresEjeYMinimo
            .proSenalesNumeroUnidades = _shtVisualizaSenalesNumeroUnidades
            .proSenalesGridEjeY = _shtVisualizaSenalesGridEjeY
            .proSenalesZoomEjeY = _shtVisualizaSenalesZoomEjeY

            ' Colors are indexed by enuJaula. gJaula1 and gJaula2 have values 0 and 1, which line
            ' up with _udtVisualizaJaulaDatos(0) and (1).
            .proComidaColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cContadorComidaColor
            .proRuedaColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cContadorRuedaColor
            .proBebidaColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cContadorBebidaColor
            .proTemperaturaColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cTemperaturaColor
            .proLuzColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cLuzColor
            .proHumedadColor(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(0).cHumedadColor

            .proComidaColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cContadorComidaColor
            .proRuedaColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cContadorRuedaColor
            .proBebidaColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cContadorBebidaColor
            .proTemperaturaColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cTemperaturaColor
            .proLuzColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cLuzColor
            .proHumedadColor(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(1).cHumedadColor

            ' Values are copied back only when the dialog returns OK; Cancel leaves every setting
            ' and every chart untouched.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                'Actualiza Variables Numéricas
                _shtVisualizaContadoresNumeroUnidades = .proContadoresNumeroUnidades
                ' The counter Y-axis maximum and minimum are copied as given; no check here keeps
                ' the minimum below the maximum.
                _sngVisualizaContadoresEjeYMaximo = .proContadoresContadorMaximo
                _sngVisualizaContadoresEjeYMinimo = .proContadoresContadorMinimo
                _shtVisualizaSenalesNumeroUnidades = .proSenalesNumeroUnidades
                _shtVisualizaSenalesGridEjeY = .proSenalesGridEjeY
                _shtVisualizaSenalesZoomEjeY = .proSenalesZoomEjeY

                'Actualiza Variables Color
                _udtVisualizaJaulaDatos(0).cContadorComidaColor = .proComidaColor(enuJaula.gJaula1)
                ' udtJaula is a structure, so each field is assigned on the array element in
                ' place. Copying the element into a local variable and assigning that would change
                ' only the copy.
                _udtVisualizaJaulaDatos(0).cContadorRuedaColor = .proRuedaColor(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(0).cContadorBebidaColor = .proBebidaColor(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(0).cTemperaturaColor = .proTemperaturaColor(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(0).cLuzColor = .proLuzColor(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(0).cHumedadColor = .proHumedadColor(enuJaula.gJaula1)

                ' Cage 2's colors are read from index gJaula2 and stored at array index 1.
                _udtVisualizaJaulaDatos(1).cContadorComidaColor = .proComidaColor(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(1).cContadorRuedaColor = .proRuedaColor(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(1).cContadorBebidaColor = .proBebidaColor(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(1).cTemperaturaColor = .proTemperaturaColor(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(1).cLuzColor = .proLuzColor(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(1).cHumedadColor = .proHumedadColor(enuJaula.gJaula2)

                'Ajusta Gráficos Contadores y Señales
                subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(0), _udtVisualizaJaulaDatos(0))
                ' The charts are adjusted only after every setting and color has been stored,
                ' because the adjust calls take their values from _udtVisualizaJaulaDatos.
                subVisualizaGraficosContadoresAjusta(clsErr, _clsVisualizaJaulaGraficoContadores(1), _udtVisualizaJaulaDatos(1))

                subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(0), _udtVisualizaJaulaDatos(0))
                subVisualizaGraficosSenalesAjusta(clsErr, _clsVisualizaJaulaGraficoSenales(1), _udtVisualizaJaulaDatos(1))

                ' The redraw comes last so it picks up the adjusted axes and colors.
                subVisualizaRefrescoGraficosContadores(clsErr)
                subVisualizaRefrescoGraficosSenales(clsErr)

            End If

        End With

        ' clsErr is checked after the With block. Only the OK path passes it to any call, so a
        ' cancelled dialog never shows the error form.
        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViPropiedades_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Visualizar Cursores (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViCursores_Click(sender As Object, e As EventArgs) Handles mnuViCursores.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same cursor and zoom exclusion as the toolbar cursor button, so the menu and the toolbar
        ' can be used interchangeably.
        _blnVisualizaCursorVisible = Not _blnVisualizaCursorVisible

        If _blnVisualizaCursorVisible Then _blnVisualizaZoomVisible = False

        subVisualizaCursorZoomActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViCursores_Click", clsErr)
        End If

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Visualizar Zoom (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViZoom_Click(sender As Object, e As EventArgs) Handles mnuViZoom.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Switching zoom on clears the cursor flag, the same rule as the toolbar zoom button.
        _blnVisualizaZoomVisible = Not _blnVisualizaZoomVisible

        If _blnVisualizaZoomVisible Then _blnVisualizaCursorVisible = False

        ' One update applies both flags after they are settled.
        subVisualizaCursorZoomActualiza(clsErr)

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViZoom_Click", clsErr)
        End If
    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Visualizar Valores (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuViValores_Click(sender As Object, e As EventArgs) Handles mnuViValores.Click
        Dim clsErr As New V15_LibClasesVB.clsError

        ' Same value listing call as the toolbar Valores button.
        _clsVisualizaGraficoPaginaGrupo.subListadoValoresGrafico()

        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            frmE.enuMuestraError("frmPrin mnuViValores_Click", clsErr)
        End If

    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Herramientas Motor Análisis (Object,EventArgs)
    '************************************************************************************************** 
    Private Sub mnuHerMotorAnalisis_Click(sender As Object, e As EventArgs) Handles mnuHerMotorAnalisis.Click

        ' The analysis tool gets the GrabacionesBuffer subfolder of the global data directory, the
        ' Plantillas subfolder of the start directory, and the global image set. It runs as a
        ' modal dialog, so the main form waits until it closes.
        Dim frmHer As New frmHerramientasAnalisisDatos(gstrDirectorioDatos & "\GrabacionesBuffer", _
                                                       gstrDirectorioInicial & "\Plantillas", gclsImagenes)

        'Muestra formulario de herramientas
        frmHer.ShowDialog()

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Herramientas Motor Access (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuHerMotorAccess_Click(sender As Object, e As EventArgs) Handles mnuHerMotorAccess.Click
        ' Uses the same two folders as the analysis tool, passes an empty second argument, and
        ' takes the image set from the acquisition object rather than the global one.
        Dim clsHer As New V15_LibreriaDispositivos.clsHerramientasFicheroDatos(gstrDirectorioDatos & "\GrabacionesBuffer", _
                                                                               "", _
                                                                                gstrDirectorioInicial & "\Plantillas", _
                                                                               _clsAdquisicion.proImagenes)

        ' The collector is made after the helper is built, so it only gathers errors from
        ' subAccess.
        Dim clsErr As New V15_LibClasesVB.clsError


        'Procesa las tablas de grabación en tablas Access
        clsHer.subAccess(clsErr, Me)

        'Error
        If clsErr.proHayErrores Then
            Dim frmE As New V15_LibClasesVB.frmError
            ' The error title comes from the constant CONST_ERR_12 rather than a literal handler
            ' name like the other handlers use.
            frmE.enuMuestraError(CONST_ERR_12, clsErr)
        End If

    End Sub

    '**************************************************************************************************
    'Evento Click de Menu Ayuda Acerca de (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAydAcercaDe_Click(sender As Object, e As EventArgs) Handles mnuAydAcercaDe.Click
        Dim frmA As New frmAcercaDe

        ' Modal display: the handler does not continue until the About form is closed.
        frmA.ShowDialog()
        frmA = Nothing

    End Sub
    '**************************************************************************************************
    'Evento Click de Menu Ayuda Borrar Licencia (Object,EventArgs)
    '**************************************************************************************************
    Private Sub mnuAydBorrarLicencia_Click(sender As Object, e As EventArgs) Handles mnuAydBorrarLicencia.Click
        ' Errors from removing the license file are collected here and shown before the program
        ' ends.
        Dim clsErr As New V15_LibClasesVB.clsError

        'Borra fichero licencia
        gclsLicencia.subLicenciaBorra(clsErr, gstrDirectorioInicial, "V4.0-Licencia.ini")

        ' The error form is modal and runs before End, so the user sees any failure before the
        ' application terminates.
        If clsErr.proHayErrores Then
            Dim clsE As New V15_LibClasesVB.frmError
            clsE.enuMuestraError("frmPrin bLicenciaBorrar_Click:", clsErr)
        End If

        ' This method unloads all forms and then terminates this application.
        End

    End Sub
#End Region

#Region "Enumerados"
    '**************************************************************************************************
    'Enumerado de jaulas
    '**************************************************************************************************
    Public Enum enuJaula As Integer
        ''' <summary>
        ''' Values 0 and 1 also serve as indexes into the per-cage arrays, which this file only ever
        ''' reads at 0 and 1.
        ''' </summary>
        gJaula1 = 0
        gJaula2 = 1
        ''' <summary>
        ''' gTodas (2) is a view state only and has no per-cage array slot.
        ''' </summary>
        gTodas = 2
    End Enum
    '**************************************************************************************************
    'Enumerado de fondo
    '**************************************************************************************************
    Public Enum enuFondo As Integer
        ''' <summary>
        ''' gClaro is 0 and gOscuro implicitly takes the next value, 1.
        ''' </summary>
        gClaro = 0
        gOscuro
    End Enum
#End Region

#Region "Propiedades"
    '**************************************************************************************************
    'Propiedad proGuardaDatos lectura/escritura. Indica si se grabaran datos
    '**************************************************************************************************
    Public Property proGuardaDatos() As Boolean
        Get
            ' The getter just returns the field; only the setter touches the menu.
            proGuardaDatos = _blnGuardaDatos
        End Get
        Set(ByVal Value As Boolean)
            ' The field is stored before the icon is chosen, so the check mark always matches the
            ' value just set.
            _blnGuardaDatos = Value

            If _blnGuardaDatos Then
                ' An icon from gclsImagenes marks the option as on, and Nothing clears it, so the
                ' menu item works as a check box.
                mnuArcGuardaConfiguracion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
            Else
                mnuArcGuardaConfiguracion.Image = Nothing
            End If

        End Set
    End Property
    '**************************************************************************************************
    'Propiedad proAutoIniciado lectura/escritura. Indica si se auto inicia modo grabación o normal
    '**************************************************************************************************
    Public Property proAutoIniciado() As Boolean
        Get
            ' Plain read of the stored auto-start flag.
            proAutoIniciado = _blnAutoIniciado
        End Get
        Set(ByVal Value As Boolean)
            ' Same pattern as proGuardaDatos: store the value, then show or clear the icon on the
            ' menu item.
            _blnAutoIniciado = Value

            If _blnAutoIniciado Then
                mnuArcAutoIniciado.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
            Else
                mnuArcAutoIniciado.Image = Nothing
            End If

        End Set
    End Property

    '**************************************************************************************************
    'Propiedad proFondo lectura/escritura. Indica el color del fondo
    '**************************************************************************************************
    Public Property proFondo() As enuFondo
        Get
            ' Plain read of the stored background.
            proFondo = _enuVisualizaFondo
        End Get
        Set(ByVal Value As enuFondo)

            ' Only the two declared values change the menu. Any other integer cast to enuFondo is
            ' stored but leaves both images as they were, because the Select has no Case Else.
            _enuVisualizaFondo = Value

            Select Case _enuVisualizaFondo

                ' Exactly one of the two background items carries the icon: the one selected gets
                ' it and the other is cleared.
                Case enuFondo.gOscuro
                    mnuViMoFondoClaro.Image = Nothing
                    mnuViMoFondoOscuro.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)

                Case enuFondo.gClaro
                    mnuViMoFondoOscuro.Image = Nothing
                    mnuViMoFondoClaro.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)

            End Select
        End Set
    End Property

#End Region

#Region "Estructuras"
    '**************************************************************************************************
    'Estructura de datos para cada jaula
    '**************************************************************************************************
    Public Structure udtJaula
        ''' <summary>
        ''' Current counter values for one cage, kept as whole numbers.
        ''' </summary>
        Public intContadorComidaValor As Integer
        Public intContadorRuedaValor As Integer
        Public intContadorBebidaValor As Integer
        ''' <summary>
        ''' The signal readings are kept as Single values.
        ''' </summary>
        Public sngLuzValor As Single
        Public sngTemperaturaValor As Single
        Public sngHumedadValor As Single
        ''' <summary>
        ''' One Short channel number per measurement, for each of the six traces.
        ''' </summary>
        Public shtContadorComidaCanal As Short
        Public shtContadorRuedaCanal As Short
        Public shtContadorBebidaCanal As Short
        Public shtTemperaturaCanal As Short
        Public shtLuzCanal As Short
        Public shtHumedadCanal As Short
        ''' <summary>
        ''' Colors for each of the six traces, edited through the properties dialog and copied back
        ''' in place on OK.
        ''' </summary>
        Public cContadorComidaColor As Drawing.Color
        Public cContadorRuedaColor As Drawing.Color
        Public cContadorBebidaColor As Drawing.Color
        Public cLuzColor As Drawing.Color
        Public cTemperaturaColor As Drawing.Color
        Public cHumedadColor As Drawing.Color
    End Structure

#End Region

End Class
