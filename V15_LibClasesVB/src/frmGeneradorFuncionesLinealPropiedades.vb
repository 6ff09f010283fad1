''' <summary>
''' Diálogo que edita y prueba la función lineal (trapecio): 0 antes de t0, A0 de t0 a t1, rampa
''' hasta A1 en t2, A1 hasta t3, rampa hasta A0 en t4 y A0 después. Puede repetirse con un periodo.
''' </summary>
Public Class frmGeneradorFuncionesLinealPropiedades

    '-----------------------------------------------------------------
    ' COMENTARIOS DEL FORMULARIO
    '-----------------------------------------------------------------
    ' Descripcion:  propiedades del generador de funciones lineal, con
    '               vista del trapecio y test en vivo sobre un gráfico
    ' Dependencias: clsImagenes, cntGraficoPagina, V15_LibClasesC.clsTimer
    '-----------------------------------------------------------------

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGenFunLinPro"
    Public Const CONST_FORMATO_GROSOR_TRAZO As Integer = 2
    Public Const CONST_MUESTRAS_SEGUNDO As Integer = 10

    Private Enum enuTestEstado
        gIniciado
        gParado
    End Enum

    Private _enuTestEstado As enuTestEstado
    Private _clsTimerMuestra As V15_LibClasesC.clsTimer
    Private _sngTiempo As Single
    ' Parámetros capturados al iniciar el test: t0..t4, A0, A1 y periodo (0 = no cíclico)
    Private _sngFunciont(4) As Single
    Private _sngFuncionA0, _sngFuncionA1, _sngFuncionPeriodo As Single

    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Call subInvocacionDespuesConstructor(clsError, clsImagenes)

    End Sub

    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

        'Imagenes
        Me.mnuTestInicia.Image = clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gIniciaMotor)
        Me.mnuTestPara.Image = clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gParaMotor)
        Me.tsBarraHerramientas.ImageList = clsImagenes.proListaImagenes16
        Me.tsbEjecucionInicia.ImageIndex = clsImagenes.enuIconos16.gIniciaMotor
        Me.tsbEjecucionPara.ImageIndex = clsImagenes.enuIconos16.gParaMotor

        With cntGraficoPagina1.proGrafico(0)
            .proTrazoGrosor(0) = CONST_FORMATO_GROSOR_TRAZO
            .proTituloColor = Color.Brown
            .proTitulo = "Función"
            .proTituloTipoLetra = New Font("Tahoma", 10, FontStyle.Bold)

            '--- Eje X ---
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
            .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = "tiempo (sg)"
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.LightGray
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = 5
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = 25

            '--- Eje Y ---
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Salida"
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.LightGray
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5

            .proCursorActivo = False
            .proMenuContextualActivo = False
            .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo
        End With

        Me._clsTimerMuestra = New V15_LibClasesC.clsTimer()
        ' Un Tick cada 100 ms, 1 / CONST_MUESTRAS_SEGUNDO segundos
        Me._clsTimerMuestra.Mode = V15_LibClasesC.enuTimerModo.gRepeticion
        Me._clsTimerMuestra.proRetardo = 1000 \ CONST_MUESTRAS_SEGUNDO
        AddHandler _clsTimerMuestra.Tick, AddressOf Me.evtVisualizacionProximoDato

        Me._enuTestEstado = enuTestEstado.gParado
        subVisualizacionAjustaEstado(clsError)

    End Sub

    ''' <summary>
    ''' Copia los parámetros de las cajas. Devuelve False si alguno no es numérico o no se cumple
    ''' 0 &lt;= t0 &lt;= t1 &lt;= t2 &lt;= t3 &lt;= t4.
    ''' </summary>
    Private Function blnLeeDatos() As Boolean
        Dim cntTiempos() As V10_LibControlesVB.cntTexto = {cntt0, cntt1, cntt2, cntt3, cntt4}

        For Each cntControl As V10_LibControlesVB.cntTexto In New V10_LibControlesVB.cntTexto() {cntt0, cntt1, cntt2, cntt3, cntt4, cntA0, cntA1, cntPeriodoCiclico}
            If Not IsNumeric(cntControl.proCajaTexto) Then Return False
        Next
        For intIndice As Integer = 0 To 4
            _sngFunciont(intIndice) = CSng(cntTiempos(intIndice).proCajaTexto)
            If _sngFunciont(intIndice) < If(intIndice = 0, 0, _sngFunciont(intIndice - 1)) Then Return False
        Next
        _sngFuncionA0 = CSng(cntA0.proCajaTexto)
        _sngFuncionA1 = CSng(cntA1.proCajaTexto)
        _sngFuncionPeriodo = If(cbCiclico.Checked, CSng(cntPeriodoCiclico.proCajaTexto), 0)
        Return True
    End Function

    Private Function blnTestaDatos() As Boolean
        Dim frmMsg As frmMensaje

        If blnLeeDatos() Then Return True
        frmMsg = New frmMensaje("Atención", "Los parámetros deben ser numéricos y 0<=t0<=t1<=t2<=t3<=t4", frmMensaje.enuTiposMensajes.gAceptar)
        frmMsg.ShowDialog()
        Return False
    End Function

    ''' <summary>
    ''' Valor de la función en sngTiempo con los parámetros capturados (la misma fórmula que
    ''' clsGeneradorFuncionesLineal.sngProximoDato).
    ''' </summary>
    Private Function sngValorFuncion(ByVal sngTiempo As Single) As Single
        If _sngFuncionPeriodo > 0 And _sngFuncionPeriodo <= sngTiempo Then
            sngTiempo = sngTiempo - CSng(Math.Floor(sngTiempo / _sngFuncionPeriodo)) * _sngFuncionPeriodo
        End If

        If sngTiempo < _sngFunciont(0) Then
            Return 0
        ElseIf sngTiempo < _sngFunciont(1) Then
            Return _sngFuncionA0
        ElseIf sngTiempo < _sngFunciont(2) Then
            Return (_sngFuncionA1 - _sngFuncionA0) / (_sngFunciont(2) - _sngFunciont(1)) * (sngTiempo - _sngFunciont(2)) + _sngFuncionA1
        ElseIf sngTiempo < _sngFunciont(3) Then
            Return _sngFuncionA1
        ElseIf sngTiempo < _sngFunciont(4) Then
            Return (_sngFuncionA0 - _sngFuncionA1) / (_sngFunciont(4) - _sngFunciont(3)) * (sngTiempo - _sngFunciont(4)) + _sngFuncionA0
        End If
        Return _sngFuncionA0
    End Function

    ''' <summary>
    ''' Dibuja el trapecio de los valores actuales en pbFuncionGrafico (un periodo, o hasta pasado t4).
    ''' </summary>
    Private Sub subVistaTrapecioDibuja()
        Dim bmpVista As New Bitmap(pbFuncionGrafico.Width, pbFuncionGrafico.Height)
        Dim sngTiempoFinal, sngMinimo, sngMaximo, sngX, sngY As Single
        Dim pfPuntos As New List(Of PointF)
        Const CONST_MARGEN As Integer = 20

        If Not blnLeeDatos() Then Exit Sub
        sngTiempoFinal = If(_sngFuncionPeriodo > _sngFunciont(4), _sngFuncionPeriodo, _sngFunciont(4) * 1.2! + 1)
        sngMinimo = Math.Min(0, Math.Min(_sngFuncionA0, _sngFuncionA1))
        sngMaximo = Math.Max(0, Math.Max(_sngFuncionA0, _sngFuncionA1))
        If sngMaximo = sngMinimo Then sngMaximo = sngMinimo + 1

        Using gVista As Graphics = Graphics.FromImage(bmpVista)
            gVista.Clear(Color.White)
            gVista.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For intPixel As Integer = 0 To bmpVista.Width - 2 * CONST_MARGEN
                sngX = intPixel * sngTiempoFinal / (bmpVista.Width - 2 * CONST_MARGEN)
                sngY = (sngValorFuncion(sngX) - sngMinimo) / (sngMaximo - sngMinimo)
                pfPuntos.Add(New PointF(CONST_MARGEN + intPixel, bmpVista.Height - CONST_MARGEN - sngY * (bmpVista.Height - 2 * CONST_MARGEN)))
            Next
            sngY = bmpVista.Height - CONST_MARGEN - (0 - sngMinimo) / (sngMaximo - sngMinimo) * (bmpVista.Height - 2 * CONST_MARGEN)
            gVista.DrawLine(Pens.Gray, CONST_MARGEN, sngY, bmpVista.Width - CONST_MARGEN, sngY)
            gVista.DrawLine(Pens.Gray, CONST_MARGEN, CONST_MARGEN, CONST_MARGEN, bmpVista.Height - CONST_MARGEN)
            Using pTrazo As New Pen(Color.Red, CONST_FORMATO_GROSOR_TRAZO)
                gVista.DrawLines(pTrazo, pfPuntos.ToArray)
            End Using
            Using fntLetra As New Font("Tahoma", 7)
                For intIndice As Integer = 0 To 4
                    sngX = CONST_MARGEN + _sngFunciont(intIndice) / sngTiempoFinal * (bmpVista.Width - 2 * CONST_MARGEN)
                    gVista.DrawString("t" & intIndice, fntLetra, Brushes.Blue, sngX - 5, bmpVista.Height - CONST_MARGEN + 3)
                Next
                gVista.DrawString("A0=" & _sngFuncionA0 & "  A1=" & _sngFuncionA1, fntLetra, Brushes.Blue, CONST_MARGEN + 3, 3)
            End Using
        End Using

        If pbFuncionGrafico.Image IsNot Nothing Then pbFuncionGrafico.Image.Dispose()
        pbFuncionGrafico.Image = bmpVista
    End Sub

    Private Sub subEjecucionInicia(ByRef clsError As clsError)

        If Not blnTestaDatos() Then Exit Sub

        _enuTestEstado = enuTestEstado.gIniciado
        subVisualizacionAjustaEstado(clsError)

        With Me.cntGraficoPagina1.proGrafico(0)
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = Math.Min(0, Math.Min(_sngFuncionA0, _sngFuncionA1))
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY) = Math.Max(Math.Max(_sngFuncionA0, _sngFuncionA1), Math.Min(0, Math.Min(_sngFuncionA0, _sngFuncionA1)) + 1)
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 2
            .proBufferMuestrasUnidad = 1000
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
            Call .subBufferInicializa(clsError)
            Call .subPintaActualiza(clsError)
        End With
        Me.cntGraficoPagina1.Refresh()

        ' La primera muestra se pinta en t = 0
        _sngTiempo = 0
        Call Me._clsTimerMuestra.Start()

    End Sub

    Private Sub subEjecucionPara(ByRef clsError As clsError)

        Call Me._clsTimerMuestra.Stop()
        _enuTestEstado = enuTestEstado.gParado
        subVisualizacionAjustaEstado(clsError)

    End Sub

    ''' <summary>
    ''' Durante el test se bloquean las entradas y Aceptar/Cancelar, como en los diálogos radial y
    ''' senoidal; parado se ve la vista del trapecio.
    ''' </summary>
    Private Sub subVisualizacionAjustaEstado(ByRef clsError As clsError)
        Dim blnParado As Boolean = (_enuTestEstado = enuTestEstado.gParado)

        pbFuncionGrafico.Visible = blnParado
        cntGraficoPagina1.Visible = Not blnParado
        mnuTestInicia.Enabled = blnParado
        tsbEjecucionInicia.Enabled = blnParado
        mnuTestPara.Enabled = Not blnParado
        tsbEjecucionPara.Enabled = Not blnParado
        For Each ctlControl As Control In New Control() {bAceptar, bCancelar, cntt0, cntt1, cntt2, cntt3, cntt4, cntA0, cntA1, cntPeriodoCiclico, cbCiclico}
            ctlControl.Enabled = blnParado
        Next
        If blnParado Then subVistaTrapecioDibuja()

    End Sub

    Private Sub evtVisualizacionProximoDato(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim clsError As New clsError

        Call Me.cntGraficoPagina1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, _sngTiempo, sngValorFuncion(_sngTiempo))
        _sngTiempo += 1 / CONST_MUESTRAS_SEGUNDO

    End Sub

    ' Deshace un texto no numérico y actualiza la vista
    Private Sub subVisualizacionTestaValor(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cntt0.evtTextChanged, cntt1.evtTextChanged, cntt2.evtTextChanged, cntt3.evtTextChanged, cntt4.evtTextChanged, _
                cntA0.evtTextChanged, cntA1.evtTextChanged, cntPeriodoCiclico.evtTextChanged, cbCiclico.CheckedChanged

        Dim cntControl As V10_LibControlesVB.cntTexto = TryCast(CType(sender, Control).Parent, V10_LibControlesVB.cntTexto)   ' cntTexto lanza el evento con su caja de texto

        If cntControl IsNot Nothing AndAlso cntControl.proCajaTexto <> "" AndAlso cntControl.proCajaTexto <> "-" AndAlso Not IsNumeric(cntControl.proCajaTexto) Then
            cntControl.Undo()
            cntControl.SelectionStart = 0
        End If
        If _enuTestEstado = enuTestEstado.gParado Then subVistaTrapecioDibuja()

    End Sub

    Private Sub bAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAceptar.Click
        ' Sólo se cierra con OK si los datos son válidos
        If blnTestaDatos() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub subTestOrden(ByVal blnInicia As Boolean)
        Dim clsError As New clsError
        Dim frmMsgError As frmError

        If blnInicia Then subEjecucionInicia(clsError) Else subEjecucionPara(clsError)
        If clsError.proHayErrores Then
            frmMsgError = New frmError()
            frmMsgError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subTestOrden", clsError)
        End If
    End Sub

    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        ' 0 = Inicia, 1 = Para, en el orden del AddRange del diseñador
        subTestOrden(Me.tsBarraHerramientas.Items.IndexOf(e.ClickedItem) = 0)
    End Sub

    Private Sub mnuTestInicia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTestInicia.Click
        subTestOrden(True)
    End Sub

    Private Sub mnuTestPara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTestPara.Click
        subTestOrden(False)
    End Sub

    Private Sub frmGeneradorFuncionesLinealPropiedades_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        _clsTimerMuestra.Stop()
    End Sub

    Public Property prot0() As Single
        Get
            Return CSng(Me.cntt0.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntt0.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property prot1() As Single
        Get
            Return CSng(Me.cntt1.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntt1.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property prot2() As Single
        Get
            Return CSng(Me.cntt2.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntt2.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property prot3() As Single
        Get
            Return CSng(Me.cntt3.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntt3.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property prot4() As Single
        Get
            Return CSng(Me.cntt4.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntt4.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proA0() As Single
        Get
            Return CSng(Me.cntA0.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntA0.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proA1() As Single
        Get
            Return CSng(Me.cntA1.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntA1.proCajaTexto = value.ToString
        End Set
    End Property

    Public Property proCiclicoActivo() As Boolean
        Get
            Return Me.cbCiclico.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.cbCiclico.Checked = value
        End Set
    End Property

    Public Property proCiclicoValor() As Single
        Get
            Return CSng(Me.cntPeriodoCiclico.proCajaTexto)
        End Get
        Set(ByVal value As Single)
            Me.cntPeriodoCiclico.proCajaTexto = value.ToString
        End Set
    End Property

End Class
