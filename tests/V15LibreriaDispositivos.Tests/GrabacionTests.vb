Imports System.IO
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' Grabaciones escritas con los escritores del programa, leídas por clsRecorreBuffer y
' reproducidas por clsDispositivoGrabacion como lo hace Hamster
<Collection("Grabaciones")>
Public Class GrabacionTests

    ' Carpeta nueva para cada prueba, escrita con '\' como la construye el código
    Friend Shared Function strCarpeta() As String
        Dim strRuta As String = Path.Combine(Path.GetTempPath(), "GrabacionTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strRuta)
        Return strRuta
    End Function

    Friend Shared Function udtMuestra(dtmFecha As Date, intTiempo As Integer, sngA0 As Single, sngA1 As Single, shtD0 As Short) As clsAdquisicion.udtDatoBuffer
        Dim udtDato As New clsAdquisicion.udtDatoBuffer
        udtDato.subReserva(2, 1)
        udtDato.dtmFecha = dtmFecha
        udtDato.intTiempo = intTiempo
        udtDato.sngValores(0) = sngA0
        udtDato.sngValores(1) = sngA1
        udtDato.shtValores(0) = shtD0
        Return udtDato
    End Function

    ' Graba con un dispositivo de 2 entradas analógicas y 1 digital; devuelve la ruta del .BUF
    Friend Shared Function strGraba(strCarpetaDatos As String, enuModo As clsAdquisicion.enuModo, udtMuestras() As clsAdquisicion.udtDatoBuffer, blnCierra As Boolean) As String
        Dim clsError As New clsError
        Dim clsAdq As New clsAdquisicion(strCarpetaDatos, strCarpetaDatos & "\GrabacionesBuffer", strCarpetaDatos & "\Log", strCarpetaDatos, 2, 1, enuNivelLog.gNinguno, clsError, Nothing)
        clsAdq.proModo = enuModo
        Dim clsDispositivo As New clsDispositivoPrueba(clsAdq)
        Dim strFichero As String = strCarpetaDatos & "\GrabacionesBuffer\2024_01_29_10_15_00_BufferMotor.BUF"
        clsDispositivo.subGraba(clsError, strFichero, udtMuestras, blnCierra)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Return strFichero
    End Function

    Private Shared Sub subComparaMuestra(udtEsperado As clsAdquisicion.udtDatoBuffer, udtLeido As clsAdquisicion.udtDatoBuffer)
        Assert.Equal(udtEsperado.sngValores, udtLeido.sngValores)
        Assert.Equal(udtEsperado.shtValores, udtLeido.shtValores)
    End Sub

    <Fact>
    Public Sub Instantaneo_GrabadoPorElDispositivo_SeLeeConCabeceraYMuestras()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(Nothing, 10, 1.5, 2.25, 3), udtMuestra(Nothing, 20, 1.6, 2.2, 4), udtMuestra(Nothing, 1030, 1.7, 2.1, 5)}
        Dim strFichero As String = strGraba(strCarpeta(), clsAdquisicion.enuModo.gInstantaneo, udtMuestras, True)
        Dim clsError As New clsError
        Dim udtLeido As New clsAdquisicion.udtDatoBuffer
        udtLeido.subReserva(2, 1)

        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(clsAdquisicion.enuModo.gInstantaneo, clsRecorre.proModo)
        Assert.Equal("2024_01_29_10_15_00", clsRecorre.proFechaInicioGrabacion)
        Assert.Equal(New Date(2024, 1, 29, 10, 15, 0), clsRecorre.proFechaInicioGrabaciondtm)
        Assert.Equal(19, clsRecorre.proFechaFinGrabacion.Length)
        Assert.Equal(enuEscalaTemporal.gSegundos, clsRecorre.proEscalaTemporal)
        Assert.Equal("Segundos", clsRecorre.proEscalaTemporalTexto)
        Assert.Equal(100, clsRecorre.proNumeroMuestras)
        Assert.Equal(2, clsRecorre.proNumeroEntradasAnalogicas)
        Assert.Equal(1, clsRecorre.proNumeroEntradasDigitales)

        ' El constructor deja la lectura en la primera muestra
        For intMuestra As Integer = 0 To udtMuestras.Length - 1
            clsRecorre.subLeeDatoBuffer(clsError, udtLeido)
            Assert.Equal(udtMuestras(intMuestra).intTiempo, udtLeido.intTiempo)
            subComparaMuestra(udtMuestras(intMuestra), udtLeido)
            Assert.Equal(If(intMuestra = udtMuestras.Length - 1, clsRecorreBuffer.enuEstadoLectura.gFinBuffer, clsRecorreBuffer.enuEstadoLectura.gNada), clsRecorre.enuMuestraSiguiente(clsError))
        Next
        ' La unidad 1 (segundos) empieza en la muestra de 1030 ms
        clsRecorre.enuInstFijaMuestraInicial(1, clsError)
        clsRecorre.subLeeDatoBuffer(clsError, udtLeido)
        Assert.Equal(1030, udtLeido.intTiempo)
        clsRecorre.subLibera()
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Demanda_ReproducidaComoEnHamster_MuestraAMuestraHastaFinBuffer()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 11:58:00 PM#, 0, 1.5, 2, 1), udtMuestra(#1/29/2024 11:59:00 PM#, 0, 1.25, 2, 2),
                                                            udtMuestra(#1/30/2024#, 0, 3.5, 4, 3), udtMuestra(#1/30/2024 12:01:00 AM#, 0, 3.75, 4, 4)}
        Dim strCarpetaDatos As String = strCarpeta()
        Dim strFichero As String = strGraba(strCarpetaDatos, clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        Dim clsError As New clsError
        Dim clsAdq As New clsAdquisicion(strCarpetaDatos, strCarpetaDatos & "\GrabacionesBuffer", strCarpetaDatos & "\Log", strCarpetaDatos, 6, 6, enuNivelLog.gNinguno, clsError, Nothing)
        clsAdq.subDispositivoAnade(clsError, New clsDispositivoGrabacion(clsAdq))
        clsAdq.proDispositivoActualFijaId = clsAdq.proDispositivoGrabacion.proId
        Dim clsGrabacion As clsDispositivoGrabacion = clsAdq.proDispositivoGrabacion
        Dim intLeidas As Integer

        ' frmPrincipal: subGrabacionDemaConfigura y subGrabacionManualColocaMarco
        clsGrabacion.proFicheroDatos = strFichero
        clsGrabacion.subPuntoInicial(clsError)
        Assert.Equal(#1/29/2024#, clsGrabacion.proFechaInicio)
        Assert.Equal(clsAdquisicion.enuModo.gDemanda, clsGrabacion.proModo)
        clsGrabacion.enuFijaMuestraInicial(clsGrabacion.proFechaInicio, clsError)
        Do
            If clsGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then Exit Do
            clsGrabacion.subInstProximoDato(clsError)
            Assert.Equal(udtMuestras(intLeidas).dtmFecha, clsGrabacion.proDatoBuffer.dtmFecha)
            subComparaMuestra(udtMuestras(intLeidas), clsGrabacion.proDatoBuffer)
            intLeidas += 1
        Loop
        Assert.Equal(udtMuestras.Length, intLeidas)

        ' Un día adelante empieza en la primera muestra del 30
        Assert.Equal(clsRecorreBuffer.enuEstadoLectura.gNada, clsGrabacion.enuFijaMuestraInicial(#1/30/2024#, clsError))
        clsGrabacion.subInstProximoDato(clsError)
        Assert.Equal(#1/30/2024#, clsGrabacion.proDatoBuffer.dtmFecha)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Integridad_GrabacionCortada_SeCierraConLaFechaDeLaUltimaMuestra()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3), udtMuestra(#1/29/2024 10:17:00 AM#, 0, 1.6, 2.2, 4)}
        Dim strFichero As String = strGraba(strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, False)
        Dim clsError As New clsError
        Dim clsHerramientas As New clsHerramientasFicheroDatos(strFichero, "", Nothing)

        Assert.True(clsHerramientas.blnIntegridadTest(clsError))
        clsHerramientas.subIntegridadCorreccion(clsError)
        Assert.False(clsHerramientas.blnIntegridadTest(clsError))

        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        Assert.Equal("2024_01_29_10_17_00", clsRecorre.proFechaFinGrabacion)
        clsRecorre.subLibera()
        Dim strLineas() As String = File.ReadAllLines(strFichero.Replace(".BUF", ".DAT").Replace("\", "/"))
        Assert.Equal("[/Datos]", strLineas(strLineas.Length - 1))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Grabaciones_ListaDetalleConComentarioYBorrado()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3)}
        Dim strFichero As String = strGraba(strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        Dim strDirectorio As String = strFichero.Substring(0, strFichero.LastIndexOf("\"))
        Dim clsImagenes As clsImagenes = HerramientasTests.clsImagenesPrueba()
        Dim clsError As New clsError
        Dim frmGrabaciones As New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, strDirectorio, clsError, clsImagenes)
        Dim treGrabaciones As TreeView = CType(frmGrabaciones.Controls.Find("treeGrabaciones", True)(0), TreeView)

        ' Se elige la grabación y se acepta; los llamadores la leen tras ShowDialog
        Dim tmrElige As New Timer With {.Interval = 100}
        AddHandler tmrElige.Tick, Sub()
                                      tmrElige.Stop()
                                      treGrabaciones.SelectedNode = treGrabaciones.Nodes(0).Nodes(0)
                                      CType(frmGrabaciones.Controls.Find("cmdBoton1", True)(0), Button).PerformClick()
                                  End Sub
        tmrElige.Start()
        Assert.Equal(1, treGrabaciones.Nodes(0).Nodes.Count)
        Assert.Equal(DialogResult.OK, frmGrabaciones.ShowDialog())
        Assert.Equal("2024_01_29_10_15_00_BufferMotor", frmGrabaciones.proNombreFichero)
        Assert.StartsWith("29/01/2024 10:15:00->", frmGrabaciones.proTitulo)

        ' Detalle: Aceptar guarda el comentario en la cabecera
        Dim frmDetalle As New frmRecorreBufferGrabacionesDetalle(clsImagenes, strDirectorio, frmGrabaciones.proNombreFichero & ".BUF")
        HerramientasTests.subTexto(frmDetalle, "txtComentario", "Jaula 1")
        HerramientasTests.subEjecuta(frmDetalle, "cmdAceptar_Click", Nothing, EventArgs.Empty)
        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        Assert.Equal("Jaula 1", clsRecorre.proComentario)
        clsRecorre.subLibera()

        ' Borrar, tras aceptar el mensaje, quita los dos ficheros y la grabación de la lista
        HerramientasTests.subEjecuta(frmGrabaciones, "subBorrarGrabacion")
        Assert.Equal(0, treGrabaciones.Nodes(0).Nodes.Count)
        Assert.Empty(Directory.GetFiles(strDirectorio.Replace("\", "/")))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub EventoDemanda_PasaATextoYSeCargaIgual()
        Dim udtEvento As New clsAdquisicion.udtEventoDemanda
        Dim udtCargado As New clsAdquisicion.udtEventoDemanda
        udtEvento.subReserva(3, 18)
        udtEvento.strNombre = "TEMPERATURA"
        udtEvento.shtPeriodo = 60
        udtEvento.blnActivo = True
        udtEvento.btyDatosComando(0) = clsAdquisicion.enuTipo.gGraba
        udtEvento.btyDatosComando(1) = &H2D
        udtEvento.btyDatosComando(17) = &HFF

        ' Los eventos de proDemaEventos van unidos por "~"
        Dim strEventos() As String = ("00;INICIO;001;1;01:2D~" & udtEvento.strPasaEventoTexto()).Split("~"c)
        udtCargado.subReserva(1, 18)
        udtCargado.subCargaEvento(strEventos(1))

        Assert.Equal(udtEvento.shtID, udtCargado.shtID)
        Assert.Equal("TEMPERATURA", udtCargado.strNombre)
        Assert.Equal(udtEvento.shtPeriodo, udtCargado.shtPeriodo)
        Assert.True(udtCargado.blnActivo)
        Assert.Equal(udtEvento.btyDatosComando, udtCargado.btyDatosComando)
    End Sub

End Class

' Dispositivo mínimo que graba como un dispositivo real: la cabecera al iniciar y [Datos Finales]
' al parar con los escritores de clsDispositivo; las líneas de datos con el de clsRecorreBuffer
' (mismo formato que subInstGrabacionDato, cuyo número de fichero ha de abrirse en 005)
Friend Class clsDispositivoPrueba
    Inherits clsDispositivo

    Public Sub New(clsAdquisicion As clsAdquisicion)
        MyBase.New(enuTipo.gSerie, clsAdquisicion)
        proInstEscalaTemporal = enuEscalaTemporal.gSegundos
        proInstMuestrasMaximas = 100
    End Sub

    ' Sin cerrar, la grabación queda como tras un corte: sin [/Datos] ni [Datos Finales]
    Public Sub subGraba(clsError As clsError, strFichero As String, udtMuestras() As clsAdquisicion.udtDatoBuffer, blnCierra As Boolean)
        Dim intFichero As Integer
        proInstGrabacionActiva = True
        proInstGrabacionFichero = strFichero
        subInstGrabacionFicheroConfiguracionInicia(clsError)
        intFichero = FreeFile()
        FileOpen(intFichero, strFichero.Replace(".BUF", ".DAT"), OpenMode.Output)
        PrintLine(intFichero, "[Datos]")
        For Each udtMuestra As clsAdquisicion.udtDatoBuffer In udtMuestras
            PrintLine(intFichero, New clsRecorreBuffer().strEscribeDatoBufferCadena(clsError, udtMuestra, proAdquisicion.proModo))
        Next
        If blnCierra Then PrintLine(intFichero, "[/Datos]")
        FileClose(intFichero)
        If blnCierra Then subInstGrabacionFicheroConfiguracionFinaliza(clsError)
    End Sub

    Public Overrides Sub subLeeConfiguracionDispositivo(strFichero As String, clsError As clsError)
    End Sub
    Public Overrides Sub subEscribeConfiguracionDispositivo(intNumeroFichero As Integer, clsError As clsError)
    End Sub
    Public Overrides Sub subPropiedades(enuPermisos As enuPropiedadesPermisos)
    End Sub
    Public Overrides Sub subDispositivoTest(ByRef clsError As clsError, ByRef frmFomulario As IWin32Window)
    End Sub
    Public Overrides Sub subIniciaProtocolo()
    End Sub
    Public Overrides Sub subInstInicia(ByRef clsError As clsError)
    End Sub
    Public Overrides Sub subInstPara(ByRef clsError As clsError)
    End Sub
    Public Overrides ReadOnly Property proTexto As String
        Get
            Return "Prueba"
        End Get
    End Property
End Class
