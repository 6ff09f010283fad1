''' <summary>
''' Dispositivo virtual que reproduce una grabación (.BUF + .DAT) a través de clsRecorreBuffer,
''' muestra a muestra a petición (manual) o con los temporizadores de la clase base (automático).
''' </summary>
Public Class clsDispositivoGrabacion
    Inherits clsDispositivo

#Region "Enumerados"
    Public Enum enuModoEjecucion
        gManual = 0
        gReproduceAuto = 1
        ' Otras grafías de los programas
        Manual = gManual
        enuManual = gManual
        enuReproduceAuto = gReproduceAuto
    End Enum
#End Region
#Region "Constantes"
    Private Const CONST_SECCION As String = "Dispositivo Grabacion"
    Private Const CONST_ERR_1 As String = "clsDisGra-No hay ninguna grabación abierta"
#End Region
#Region "Eventos"
    Public Event evtInstProximoDato(ByVal sender As Object, ByVal e As System.EventArgs, ByVal clsError As V15_LibClasesVB.clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
    Public Event evtInstUnidadTiempo(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
#Region "Variables"
    Private _clsRecorreBuffer As clsRecorreBuffer
    Private _strFicheroDatos As String = ""
    Private _enuModoEjecucion As enuModoEjecucion = enuModoEjecucion.gManual
    ''' <summary>
    ''' Paso de la navegación manual (días en Hamster, unidades de escala en Simulación)
    ''' </summary>
    Private _shtManualPasoX As Int16 = 7
    Private _dtmFechaInicio As Date
    Private _enuEstado As clsRecorreBuffer.enuEstadoLectura = clsRecorreBuffer.enuEstadoLectura.gNada
    Private _udtDato As clsAdquisicion.udtDatoBuffer
    ''' <summary>
    ''' Errores de la reproducción automática, que se pasan con cada muestra
    ''' </summary>
    Private _clsErrorAuto As V15_LibClasesVB.clsError
#End Region

    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)
        MyBase.New(enuTipo.gGrabacion, clsAdquisicion)
        ' Demanda: un evento Visualiza cada segundo mira si la reproducción acabó (subGrabacionDemaOperacionVisualiza de 002)
        Dim udtVisualiza As New clsAdquisicion.udtEventoDemanda
        udtVisualiza.subReserva(0, 1)
        udtVisualiza.strNombre = "Visualiza"
        udtVisualiza.shtPeriodo = 1
        udtVisualiza.blnActivo = True
        udtVisualiza.btyDatosComando(0) = clsAdquisicion.enuTipo.gVisualiza
        proDemaEventos = udtVisualiza.strPasaEventoTexto()
    End Sub

#Region "Reproducción"
    ''' <summary>
    ''' Abre la grabación, toma su escala y entradas y se sitúa en la primera muestra
    ''' </summary>
    Public Sub subPuntoInicial(ByRef clsError As V15_LibClasesVB.clsError)
        If _clsRecorreBuffer IsNot Nothing Then _clsRecorreBuffer.subLibera()
        Try
            _clsRecorreBuffer = New clsRecorreBuffer(_strFicheroDatos, clsError, proAdquisicion.proImagenes)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
        If clsError.proHayErrores Then
            _clsRecorreBuffer = Nothing
            Exit Sub
        End If
        With _clsRecorreBuffer
            proInstEscalaTemporal = .proEscalaTemporal
            proInstMuestrasMaximas = .proNumeroMuestras
            _udtDato.subReserva(.proNumeroEntradasAnalogicas, .proNumeroEntradasDigitales)
            If .proModo = clsAdquisicion.enuModo.gDemanda Then
                _dtmFechaInicio = .proDemaDiaPrimerDato
                _enuEstado = .enuDemaFijaMuestraInicial(_dtmFechaInicio, clsError)
            Else
                ' El constructor ya deja la lectura en la primera muestra
                _dtmFechaInicio = .proFechaInicioGrabaciondtm
                _enuEstado = clsRecorreBuffer.enuEstadoLectura.gNada
            End If
        End With
    End Sub
    ''' <summary>
    ''' Se sitúa en la primera muestra del día dado (grabaciones de demanda)
    ''' </summary>
    Public Function enuFijaMuestraInicial(ByVal dtmFecha As Date, ByRef clsError As V15_LibClasesVB.clsError) As clsRecorreBuffer.enuEstadoLectura
        If _clsRecorreBuffer Is Nothing Then
            clsError.subAnadeMensaje(CONST_ERR_1)
        Else
            _enuEstado = _clsRecorreBuffer.enuDemaFijaMuestraInicial(dtmFecha, clsError)
        End If
        Return _enuEstado
    End Function
    ''' <summary>
    ''' Se sitúa en la primera muestra de la unidad de escala dada (grabaciones instantáneas)
    ''' </summary>
    Public Function enuInstFijaMuestraInicial(ByVal sngUnidadEscala As Single, ByRef clsError As V15_LibClasesVB.clsError) As clsRecorreBuffer.enuEstadoLectura
        If _clsRecorreBuffer Is Nothing Then
            clsError.subAnadeMensaje(CONST_ERR_1)
        Else
            _enuEstado = _clsRecorreBuffer.enuInstFijaMuestraInicial(sngUnidadEscala, clsError)
        End If
        Return _enuEstado
    End Function
    ''' <summary>
    ''' Pasa la muestra actual a proDatoBuffer y avanza a la siguiente; proEstado queda en
    ''' gFinBuffer cuando no quedan más
    ''' </summary>
    Public Sub subInstProximoDato(ByRef clsError As V15_LibClasesVB.clsError)
        If _clsRecorreBuffer Is Nothing Then
            clsError.subAnadeMensaje(CONST_ERR_1)
            Exit Sub
        End If
        _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDato)
        proDatoBuffer = _udtDato
        _enuEstado = _clsRecorreBuffer.enuMuestraSiguiente(clsError)
    End Sub
#End Region

#Region "Instantáneos"
    ''' <summary>
    ''' Abre la grabación; en reproducción automática arranca los temporizadores
    ''' </summary>
    Public Overrides Sub subInstInicia(ByRef clsError As V15_LibClasesVB.clsError)
        subPuntoInicial(clsError)
        If clsError.proHayErrores Then Exit Sub
        If _enuModoEjecucion = enuModoEjecucion.gReproduceAuto Then
            _clsErrorAuto = clsError
            _clsInstTimerMuestra.proRetardo = intInstRetardoMuestra()
            _clsInstTimerUnidadTiempo.proRetardo = intInstRetardoEscala()
            _clsInstTimerMuestra.Start()
            _clsInstTimerUnidadTiempo.Start()
        End If
    End Sub
    Public Overrides Sub subInstPara(ByRef clsError As V15_LibClasesVB.clsError)
        _clsInstTimerMuestra.Stop()
        _clsInstTimerUnidadTiempo.Stop()
        If _clsRecorreBuffer IsNot Nothing Then _clsRecorreBuffer.subLibera()
        _clsRecorreBuffer = Nothing
    End Sub
    Private Sub _clsInstTimerMuestra_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _clsInstTimerMuestra.Tick
        If _clsRecorreBuffer Is Nothing Then Exit Sub
        subInstProximoDato(_clsErrorAuto)
        RaiseEvent evtInstProximoDato(Me, e, _clsErrorAuto, proDatoBuffer)
        If _enuEstado = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Or _clsErrorAuto.proHayErrores Then
            _clsInstTimerMuestra.Stop()
            _clsInstTimerUnidadTiempo.Stop()
        Else
            _clsInstTimerMuestra.Start()
        End If
    End Sub
    Private Sub _clsInstTimerUnidadTiempo_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _clsInstTimerUnidadTiempo.Tick
        RaiseEvent evtInstUnidadTiempo(Me, e)
    End Sub
#End Region

#Region "Interfaces"
    Public Overrides Sub subLeeConfiguracionDispositivo(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
        Dim strValor As String
        Try
            _strFicheroDatos = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_SECCION, "Fichero", strFichero)
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_SECCION, "ModoEjecucion", strFichero)
            If strValor <> "" Then _enuModoEjecucion = CInt(strValor)
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_SECCION, "PasoX", strFichero)
            If strValor <> "" Then _shtManualPasoX = CShort(strValor)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    Public Overrides Sub subEscribeConfiguracionDispositivo(ByVal intNumeroFichero As Integer, ByVal clsError As V15_LibClasesVB.clsError)
        Try
            PrintLine(intNumeroFichero, "[" & CONST_SECCION & "]")
            PrintLine(intNumeroFichero, "Fichero=" & _strFicheroDatos)
            PrintLine(intNumeroFichero, "ModoEjecucion=" & CInt(_enuModoEjecucion).ToString)
            PrintLine(intNumeroFichero, "PasoX=" & _shtManualPasoX.ToString)
            PrintLine(intNumeroFichero, "")
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Elige la grabación, el modo de ejecución y el paso de navegación
    ''' </summary>
    Public Overrides Sub subPropiedades(ByVal enuPermisos As enuPropiedadesPermisos)
        Dim frmPropiedades As New frmDispositivoGrabacionPropiedades(proAdquisicion)
        frmPropiedades.proFicheroDatos = _strFicheroDatos
        frmPropiedades.proModoEjecucion = _enuModoEjecucion
        frmPropiedades.proManualPasoX = _shtManualPasoX
        If frmPropiedades.ShowDialog() = DialogResult.OK Then
            proFicheroDatos = frmPropiedades.proFicheroDatos
            _enuModoEjecucion = frmPropiedades.proModoEjecucion
            _shtManualPasoX = frmPropiedades.proManualPasoX
        End If
        frmPropiedades.Dispose()
    End Sub
    ''' <summary>
    ''' Una grabación no tiene test de dispositivo
    ''' </summary>
    Public Overrides Sub subDispositivoTest(ByRef clsError As V15_LibClasesVB.clsError, ByRef frmFomulario As System.Windows.Forms.IWin32Window)
    End Sub
    ''' <summary>
    ''' Una grabación no tiene protocolo de comunicación
    ''' </summary>
    Public Overrides Sub subIniciaProtocolo()
    End Sub
    Public Overrides ReadOnly Property proTexto() As String
        Get
            Return "Grabación"
        End Get
    End Property
#End Region

#Region "Propiedades"
    Public Property proModoEjecucion() As enuModoEjecucion
        Get
            Return _enuModoEjecucion
        End Get
        Set(ByVal value As enuModoEjecucion)
            _enuModoEjecucion = value
        End Set
    End Property
    Public Property proManualPasoX() As Int16
        Get
            Return _shtManualPasoX
        End Get
        Set(ByVal value As Int16)
            _shtManualPasoX = value
        End Set
    End Property
    ''' <summary>
    ''' Fichero .BUF de la grabación; "" si no se ha elegido
    ''' </summary>
    Public Property proFicheroDatos() As String
        Get
            Return _strFicheroDatos
        End Get
        Set(ByVal value As String)
            _strFicheroDatos = value
        End Set
    End Property
    Public ReadOnly Property proFechaInicio() As Date
        Get
            Return _dtmFechaInicio
        End Get
    End Property
    ''' <summary>
    ''' Modo de la grabación elegida (el de la adquisición si no hay ninguna)
    ''' </summary>
    Public ReadOnly Property proModo() As clsAdquisicion.enuModo
        Get
            If _strFicheroDatos = "" Then Return proAdquisicion.proModo
            Return CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Modo", _strFicheroDatos))
        End Get
    End Property
    Public ReadOnly Property proEstado() As clsRecorreBuffer.enuEstadoLectura
        Get
            Return _enuEstado
        End Get
    End Property
#End Region

End Class
