' Styles and maintains the per-jaula charts of the main form. Two routines set up a counters chart
' and a signals chart from the light or dark proFondo setting and the colours held in a udtJaula.
' A third routine shows the charts of the selected jaula on both chart pages, and a fourth shows
' or hides the temperature, light and humidity traces together with their axes. The chart routines
' treat proTrazoNumero = 0 as a new chart, so only then are traces and extra Y axes created, while
' later calls just restyle them. Trace and axis indices are kept equal (0 temperature, 1 light, 2
' humidity), and the visibility routine depends on that pairing.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibClasesC
Imports V15_LibDispositivos
Imports V10_LibControlesVB

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Constantes"


#End Region

#Region "Enumeraciones"

#End Region

#Region "Tipos Definidos"

#End Region

#Region "Declaraciones"

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Sets up a counters chart for one jaula: point traces for Comida, Rueda and Bebida over a
    ''' short-date X axis and a units Y axis. The Y range and unit count come from the form fields
    ''' _sngVisualizaContadoresEjeYMinimo, _sngVisualizaContadoresEjeYMaximo and
    ''' _shtVisualizaContadoresNumeroUnidades, so those fields must hold their values before this
    ''' runs. It can be called again on a chart that already has traces, and then only colours are
    ''' updated.
    ''' </summary>
    Private Sub subVisualizaGraficosContadoresAjusta(ByRef clsError As clsError, ByRef clsGrafico As clsGrafico, ByRef udtJaula As udtJaula)

        Dim clrFondo As Color
        Dim clrMarco As Color
        Dim clrCursor As Color

        ' Picks the palette from the form's background setting. If proFondo matches neither case,
        ' all three locals keep the Color structure's default, Color.Empty, and that is what gets
        ' applied below.
        Select Case proFondo
            Case enuFondo.gClaro
                clrFondo = Color.WhiteSmoke
                clrMarco = Color.Black
                clrCursor = Color.DarkOrange
            Case enuFondo.gOscuro
                clrFondo = Color.Black
                clrMarco = Color.White
                clrCursor = Color.Yellow
        End Select

        With clsGrafico
            ' The cursor colour set further down only shows if proCursorActivo is later set to
            ' True.
            .proCursorActivo = False
            .proCursorInterrupcionesActivo = False

            'Eje X (Inferior - Principal)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = " "
            ' Axis title, scale text, scale line and grids all use the frame colour so they
            ' contrast with the background in either theme; only the whole-unit grid is shown, the
            ' in-between grid is hidden.
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gFechaCorta

            'Eje Y (Izquierda - Principal)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = " "

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = clrMarco
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = clrMarco
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = clrMarco
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = clrMarco
            ' Zero decimal digits, so counter values are labelled as whole numbers.
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = _shtVisualizaContadoresNumeroUnidades
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuEscalaTipo.gUnidades

            ' The Y range is taken from form fields rather than fixed values; for example fields
            ' holding 0, 100 and 10 units give a scale from 0 to 100 in units of 10.
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = _sngVisualizaContadoresEjeYMinimo
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = _sngVisualizaContadoresEjeYMaximo

            'Apariencia
            .proTituloColor = clrMarco
            .proFondoColor = clrFondo
            ' The frame is painted in the background colour, not clrMarco, so it blends with the
            ' background; the plot-zone border below is white in both themes.
            .proMarcoColor = clrFondo

            .proCursorColor = clrCursor
            .proZoomColorMarco = clrCursor
            .proPintadoZonaTrazosMarco = True
            .proPintadoZonaTrazosMarcoColor = Color.White

            'Propiedades Datos Instantáneos
            .proDatosInstantaneosActivo = True
            ' Free-colour instant data text uses the frame colour so it stays readable on the
            ' chosen background.
            .proDatosInstantaneosColorLibre = clrMarco

            'Propiedades Scroll Pantalla
            .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos

            'Propiedades Menu Usuario
            .proMenuContextualActivo = False
            .proTrazoGuardaValores = False

            ' A chart with no traces is treated as new, and the three traces are added in fixed
            ' order: index 0 Comida, 1 Rueda, 2 Bebida. The Else branch addresses those indices
            ' directly and assumes that order with at least three traces, so any new trace must be
            ' appended after them.
            If .proTrazoNumero = 0 Then

                '---------------------------------------------------------------------
                'Trazos
                .subTrazoAnade(clsError, udtJaula.cContadorComidaColor, clsGraficoTrazo.enuTipo.gPuntos, udtJaula.cContadorComidaColor, False, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                ' Each title is set by index right after its add, so it lands on the trace just
                ' created; the three adds share the same style arguments and differ only in
                ' colour.
                .proTrazoTitulo(0) = "Comida"
                .subTrazoAnade(clsError, udtJaula.cContadorRuedaColor, clsGraficoTrazo.enuTipo.gPuntos, udtJaula.cContadorRuedaColor, False, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                .proTrazoTitulo(1) = "Rueda"
                .subTrazoAnade(clsError, udtJaula.cContadorBebidaColor, clsGraficoTrazo.enuTipo.gPuntos, udtJaula.cContadorBebidaColor, False, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                .proTrazoTitulo(2) = "Bebida"

            Else

                ' Restyle path: only line and block colours are refreshed from udtJaula, so a
                ' changed jaula colour takes effect without recreating the traces.
                .proTrazoColor(0) = udtJaula.cContadorComidaColor
                .proTrazoColor(1) = udtJaula.cContadorRuedaColor
                .proTrazoColor(2) = udtJaula.cContadorBebidaColor

                .proTrazoBloqueColor(0) = udtJaula.cContadorComidaColor
                .proTrazoBloqueColor(1) = udtJaula.cContadorRuedaColor
                .proTrazoBloqueColor(2) = udtJaula.cContadorBebidaColor

            End If

        End With

    End Sub

    ''' <summary>
    ''' Sets up a signals chart for one jaula: a date X axis and three Y axes (temperature, light,
    ''' humidity), each drawn in its signal's colour from udtJaula, with one line trace per signal
    ''' bound to the Y axis of the same index. On the first call, when there are no traces yet, it
    ''' also creates Y axes 1 and 2 and the traces; later calls only restyle.
    ''' </summary>
    Private Sub subVisualizaGraficosSenalesAjusta(ByRef clsError As clsError, ByRef clsGrafico As clsGrafico, ByRef udtJaula As udtJaula)

        Dim clrFondo As Color
        Dim clrMarco As Color
        Dim clrCursor As Color

        Select Case proFondo
            Case enuFondo.gClaro
                clrFondo = Color.WhiteSmoke
                clrMarco = Color.Black
                clrCursor = Color.DarkOrange
            Case enuFondo.gOscuro
                clrFondo = Color.Black
                clrMarco = Color.White
                clrCursor = Color.Yellow
        End Select

        With clsGrafico

            'Eje X (Tiempo principal)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = " "
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco

            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            ' Unlike the counters chart, the X whole-unit grid here is white in both themes
            ' instead of following clrMarco.
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.White
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = clrMarco
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gFechaCorta

            ' The time axis starts at midnight of the day the chart is created (still without traces).
            ' A later restyle keeps the start that the acquisition or the replay set.
            If .proTrazoNumero = 0 Then .proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX, 0) = Now.Date
            ' The unit count on the time axis comes from _shtVisualizaSenalesNumeroUnidades and is
            ' applied on every call, unlike the start date above.
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = _shtVisualizaSenalesNumeroUnidades

            'Eje Y (Temperatura - Principal)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Temperatura (ºC)"
            ' The title colour is set first and then read back for the scale text and scale line,
            ' so a change to the temperature colour in udtJaula restyles the whole axis
            ' consistently.
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = udtJaula.cTemperaturaColor

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0)
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0)
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = udtJaula.cTemperaturaColor
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            ' The in-between grid is hidden but still given the frame colour, so enabling it would
            ' draw it in clrMarco rather than the signal colour.
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = clrMarco
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
            ' Temperature runs from 0 to COSNT_CONVERSION_TEMPERATURA_MAXIMO over 5 units with
            ' whole-number labels; the range is fixed, not taken from the data.
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = COSNT_CONVERSION_TEMPERATURA_MAXIMO
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuEscalaTipo.gUnidades

            'Eje Y (Luz - Secundario)

            If .proTrazoNumero = 0 Then

                ' Y axis 0 is used as already present; axes 1 and 2 are created only when the
                ' chart has no traces. Traces are added at the end of this routine, so
                ' proTrazoNumero is still 0 at both checks on the first call. Moving trace
                ' creation above this point would stop these axes from being created and leave the
                ' index 1 and 2 settings below without an axis.
                Call .subEjeAnade(clsError, clsGrafico.enuGrupoEjes.gEjesY, clsGraficoEje.enuEscalaTipo.gUnidades)

            End If

            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 1) = "Luz (Lux)"
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 1) = udtJaula.cLuzColor

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 1) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 1)
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 1) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 1)
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 1) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 1) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 1) = udtJaula.cLuzColor
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 1) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 1) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 1) = clrMarco
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 1) = 0
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 1) = 0
            ' Light axis: 0 to 200 lux over 8 units, i.e. 25 lux per unit.
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 1) = 200
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 1) = 8
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesY, 1) = clsGraficoEje.enuEscalaTipo.gUnidades

            'Eje Y (Humedad - Secundario)

            If .proTrazoNumero = 0 Then

                Call .subEjeAnade(clsError, clsGrafico.enuGrupoEjes.gEjesY, clsGraficoEje.enuEscalaTipo.gUnidades)

            End If

            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 2) = "Humedad (%)"
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 2) = udtJaula.cHumedadColor

            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 2) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 2)
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 2) = .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 2)
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 2) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 2) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 2) = udtJaula.cHumedadColor
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 2) = clsGraficoEje.enuGridTipo.gLineaContinua
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 2) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 2) = clrMarco
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 2) = 0
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 2) = 0
            ' Humidity axis: 0 to 100 % over 10 units, i.e. 10 % per unit.
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 2) = 100
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 2) = 10
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesY, 2) = clsGraficoEje.enuEscalaTipo.gUnidades

            'Apariencia
            .proCursorActivo = False
            .proCursorInterrupcionesActivo = False
            .proTituloColor = clrMarco
            .proFondoColor = clrFondo
            .proMarcoColor = clrFondo

            .proCursorColor = clrCursor
            .proZoomColorMarco = clrCursor
            .proPintadoZonaTrazosMarco = True
            ' The plot-zone border takes proMarcoColor, which was just set to the background
            ' colour, so here it blends in, whereas the counters chart draws it white.
            .proPintadoZonaTrazosMarcoColor = .proMarcoColor

            'Propiedades Menu Usuario
            .proMenuContextualActivo = False
            .proTrazoGuardaValores = False

            'Propiedades Datos Instantáneos
            .proDatosInstantaneosActivo = True
            .proDatosInstantaneosColorLibre = clrMarco

            'Propiedades Scroll Pantalla
            .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos

            ' New chart: traces are added in the order temperature, light, humidity so their
            ' indices match the Y axis indices set up above; each trace's second colour is read
            ' back from its axis title colour, which equals the udtJaula colour.
            If .proTrazoNumero = 0 Then

                '-------------------------------------------------------------
                'Traza Temperatura (Número Traza: 0)
                .subTrazoAnade(clsError, udtJaula.cTemperaturaColor, clsGraficoTrazo.enuTipo.gLinea, .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0), False, 5, 2, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                .proTrazoTitulo(0) = "Temperatura"
                ' Binds trace 0 to Y axis 0; subVisualizaTrazosSenalesActualiza hides trace n
                ' together with Y axis n and relies on this one-to-one mapping.
                .proTrazoEje(0, clsGrafico.enuGrupoEjes.gEjesY) = 0

                '-------------------------------------------------------------
                'Traza Luz (Número Traza: 1)
                .subTrazoAnade(clsError, udtJaula.cLuzColor, clsGraficoTrazo.enuTipo.gLinea, .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 1), False, 5, 2, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                .proTrazoTitulo(1) = "Luz"
                .proTrazoEje(1, clsGrafico.enuGrupoEjes.gEjesY) = 1

                '-------------------------------------------------------------
                'Traza Humedad (Número Traza: 2)
                .subTrazoAnade(clsError, udtJaula.cHumedadColor, clsGraficoTrazo.enuTipo.gLinea, .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 2), False, 5, 2, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                .proTrazoTitulo(2) = "Humedad"
                .proTrazoEje(2, clsGrafico.enuGrupoEjes.gEjesY) = 2

            Else

                ' Restyle path: recolours traces 0 to 2 in place, assuming they were created by
                ' the branch above in the same order.
                .proTrazoColor(0) = udtJaula.cTemperaturaColor
                .proTrazoColor(1) = udtJaula.cLuzColor
                .proTrazoColor(2) = udtJaula.cHumedadColor

                .proTrazoBloqueColor(0) = udtJaula.cTemperaturaColor
                .proTrazoBloqueColor(1) = udtJaula.cLuzColor
                .proTrazoBloqueColor(2) = udtJaula.cHumedadColor

            End If

            ' The Y axis used for the fixed grid and for zoom is read from form fields on every
            ' call, so changing those fields and rerunning this routine applies the new choice.
            .proEjeGridFijaId(clsGrafico.enuGrupoEjes.gEjesY) = _shtVisualizaSenalesGridEjeY
            .proEjeZoomFijaId(clsGrafico.enuGrupoEjes.gEjesY) = _shtVisualizaSenalesZoomEjeY

        End With

    End Sub

    ''' <summary>
    ''' Applies _enuVisualizaJaulaEstado. Graph index 0 on each page belongs to jaula 1 and index 1
    ''' to jaula 2, and in each case the counters and signals pages are switched together so both
    ''' show the same jaula. There is no Try here, so an exception from the refresh calls reaches
    ''' the caller.
    ''' </summary>
    Private Sub subVisualizaJaulasActualiza(ByRef clsError As clsError)

        '-----------------------------------------------------------------------------------------
        'Esta función se encarga de Visualizar la Jaula seleccionada para tratamiento por la 
        'aplicación. El menú de la barra, así como la barra de herramientas es sensible, 
        'ocultando esta barra aquella modalidad no seleccionada.
        'Posteriormente se actualizan los gráficos creados en la visualización de contadores y
        'señales.
        '-----------------------------------------------------------------------------------------

        Select Case _enuVisualizaJaulaEstado
            ' A state value other than these three leaves the toolbar and charts unchanged and
            ' skips the refresh.
            Case enuJaula.gJaula1
                tsdbVisualizaJaulas.Text = "&Jaulas: Jaula 1"
                ' The item for the current choice is disabled and the others enabled, so the
                ' dropdown never offers the selection already in effect.
                tsdbVisualizaJaulasJaula1.Enabled = False
                tsdbVisualizaJaulasJaula2.Enabled = True
                tsdbVisualizaJaulasJaulaTodas.Enabled = True
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(0) = True
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(1) = False
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(0) = True
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(1) = False

                'Refresco Gráficos
                Call subVisualizaRefrescoGraficosContadores(clsError)
                ' Both pages are refreshed after the visibility change so the charts just made
                ' visible are drawn.
                Call subVisualizaRefrescoGraficosSenales(clsError)

            Case enuJaula.gJaula2
                tsdbVisualizaJaulas.Text = "&Jaulas: Jaula 2"
                tsdbVisualizaJaulasJaula1.Enabled = True
                tsdbVisualizaJaulasJaula2.Enabled = False
                tsdbVisualizaJaulasJaulaTodas.Enabled = True
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(0) = False
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(1) = True
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(0) = False
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(1) = True

                'Refresco Gráficos
                Call subVisualizaRefrescoGraficosContadores(clsError)
                Call subVisualizaRefrescoGraficosSenales(clsError)
            Case enuJaula.gTodas
                tsdbVisualizaJaulas.Text = "&Jaulas: Todas"
                tsdbVisualizaJaulasJaula1.Enabled = True
                tsdbVisualizaJaulasJaula2.Enabled = True
                tsdbVisualizaJaulasJaulaTodas.Enabled = False
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(0) = True
                _clsVisualizaGraficoPaginaContadores.proGraficoVisible(1) = True
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(0) = True
                _clsVisualizaGraficoPaginaSenales.proGraficoVisible(1) = True

                'Refresco Gráficos
                Call subVisualizaRefrescoGraficosContadores(clsError)
                Call subVisualizaRefrescoGraficosSenales(clsError)
        End Select

    End Sub

    ''' <summary>
    ''' Pushes the three visibility flags to the signals charts of both jaulas, including one
    ''' currently hidden, so switching jaula later shows the same set of traces.
    ''' </summary>
    Private Sub subVisualizaTrazosSenalesActualiza(ByRef clsError As clsError)

        '-----------------------------------------------------------------------------------------
        'Esta función se encarga de ocultar/visusalizar los Trazos de la las Jaulas, según el 
        'estado de los botones de visualización de la barra de herramientas seleccionados/son-
        'deseleccionados.
        '-----------------------------------------------------------------------------------------

        Try

            ' The button shows the action a click would take: while temperature is visible it
            ' carries the "Apagada" icon and an "Oculta" tooltip, otherwise the "Activa" icon and
            ' a "Visualiza" tooltip.
            If _blnVisualizaTrazosTemperaturaVisible Then
                cmdtbVisualizaTemperatura.Image = gclsImagenes.bmpImagen("TempApagada.ico")
                cmdtbVisualizaTemperatura.ToolTipText = "Oculta Valores Temperatura"
            Else
                cmdtbVisualizaTemperatura.Image = gclsImagenes.bmpImagen("TempActiva.ico")
                cmdtbVisualizaTemperatura.ToolTipText = "Visualiza Valores Temperatura"
            End If
            ' Trace 0 and Y axis 0 are temperature on both charts, following the indices fixed in
            ' subVisualizaGraficosSenalesAjusta; the axis is hidden along with its trace so no
            ' empty scale remains.
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proTrazoVisible(0) = _blnVisualizaTrazosTemperaturaVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proTrazoVisible(0) = _blnVisualizaTrazosTemperaturaVisible

            '--------------------------------------------------------------------------
            'Lógica Ejes
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = _blnVisualizaTrazosTemperaturaVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = _blnVisualizaTrazosTemperaturaVisible

            If _blnVisualizaTrazosLuzVisible Then
                cmdtbVisualizaLuz.Image = gclsImagenes.bmpImagen("LuzApagada.ico")
                cmdtbVisualizaLuz.ToolTipText = "Oculta Valores Luz"
            Else
                cmdtbVisualizaLuz.Image = gclsImagenes.bmpImagen("LuzActiva.ico")
                cmdtbVisualizaLuz.ToolTipText = "Visualiza Valores Luz"
            End If
            ' Same pattern for light on trace 1 and Y axis 1.
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proTrazoVisible(1) = _blnVisualizaTrazosLuzVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proTrazoVisible(1) = _blnVisualizaTrazosLuzVisible

            '--------------------------------------------------------------------------
            'Lógica Ejes
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 1) = _blnVisualizaTrazosLuzVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 1) = _blnVisualizaTrazosLuzVisible

            If _blnVisualizaTrazosHumedadVisible Then
                cmdtbVisualizaHumedad.Image = gclsImagenes.bmpImagen("HumedadApagada.ico")
                cmdtbVisualizaHumedad.ToolTipText = "Oculta Valores Humedad"
            Else
                cmdtbVisualizaHumedad.Image = gclsImagenes.bmpImagen("HumedadActiva.ico")
                cmdtbVisualizaHumedad.ToolTipText = "Visualiza Valores Humedad"
            End If
            ' Same pattern for humidity on trace 2 and Y axis 2.
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proTrazoVisible(2) = _blnVisualizaTrazosHumedadVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proTrazoVisible(2) = _blnVisualizaTrazosHumedadVisible

            '--------------------------------------------------------------------------
            'Lógica Ejes
            _clsVisualizaGraficoPaginaSenales.proGrafico(0).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 2) = _blnVisualizaTrazosHumedadVisible
            _clsVisualizaGraficoPaginaSenales.proGrafico(1).proEjeVisible(clsGrafico.enuGrupoEjes.gEjesY, 2) = _blnVisualizaTrazosHumedadVisible

            ' The refresh is inside the Try, so if an earlier step throws, the charts are not
            ' redrawn and only the error message is recorded.
            Call subVisualizaRefrescoGraficosSenales(clsError)

        Catch excepcion As Exception

            ' The exception is not rethrown; its message is appended to clsError with a routine
            ' prefix, and the caller's error object carries it onward.
            clsError.subAnadeMensaje("frmPrin subVisualizaTrazosSenalesActualiza:" & excepcion.Message)

        End Try

    End Sub

#End Region

#Region "Procedimientos"

#End Region

End Class
