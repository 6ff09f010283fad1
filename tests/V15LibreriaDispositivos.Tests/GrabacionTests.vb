Imports System.IO
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' Grabaciones escritas con los escritores del programa, leídas por clsRecorreBuffer y
' reproducidas por clsDispositivoGrabacion como lo hace Hamster
<Collection("Grabaciones")>
Public Class GrabacionTests

    ' Carpeta nueva para cada prueba, escrita con '\' como la construye el código
    Friend Shared Function strCarpeta() As String
        ' A GUID name makes a new, empty folder under the temp path for each call, so tests never
        ' share recordings.
        Dim strRuta As String = Path.Combine(Path.GetTempPath(), "GrabacionTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strRuta)
        Return strRuta
    End Function

    ''' <summary>
    ''' Reserves two analog values and one digital value, the same counts strGraba writes in the
    ''' header. intTiempo is stored as given.
    ''' </summary>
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

    ' Grabación de 2 entradas analógicas y 1 digital en el formato de clsDispositivo (cabecera .BUF) y las
    ' líneas de datos de clsRecorreBuffer; sin cerrar queda como tras un corte. Devuelve la ruta del .BUF
    Friend Shared Function strGraba(strCarpetaDatos As String, enuModo As clsAdquisicion.enuModo, udtMuestras() As clsAdquisicion.udtDatoBuffer, blnCierra As Boolean) As String
        ' Collects errors from formatting the data lines; it is checked before returning.
        Dim clsError As New clsError
        ' The path keeps '\' as the classes under test receive it, and each write below turns it
        ' into '/' to reach the real file.
        Dim strFichero As String = strCarpetaDatos & "\GrabacionesBuffer\2024_01_29_10_15_00_BufferMotor.BUF"
        Dim strDatos As String = "[Datos]" & vbCrLf
        For Each udtDato As clsAdquisicion.udtDatoBuffer In udtMuestras
            ' Each line is the text clsRecorreBuffer would write for that sample in the given
            ' mode, so readers parse the same format back.
            strDatos &= New clsRecorreBuffer().strEscribeDatoBufferCadena(clsError, udtDato, enuModo) & vbCrLf
        Next
        Directory.CreateDirectory(strCarpetaDatos & "/GrabacionesBuffer")
        ' The .BUF header lists the mode, start, scale, samples per scale and input counts. The
        ' closing section with the end time is added only when blnCierra is True.
        File.WriteAllText(strFichero.Replace("\", "/"), "[General]" & vbCrLf & "Modo=" & CInt(enuModo) & vbCrLf & "Versión Buffer=Motor Buffer 1.0" & vbCrLf &
                          "Fecha=2024_01_29_10_15_00" & vbCrLf & "Escala=" & CInt(enuEscalaTemporal.gSegundos) & vbCrLf & "Número Muestras Escala=100" & vbCrLf &
                          "Número Entradas Analógicas=2" & vbCrLf & "Número Entradas Digitales=1" & vbCrLf & vbCrLf &
                          If(blnCierra, "[Datos Finales]" & vbCrLf & "Fin Grabación=2024_01_30_10_15_00" & vbCrLf, ""))
        ' The .DAT file has the same name with the other extension. Without the closing [/Datos]
        ' line it looks like a recording that was cut off, which the integrity test needs.
        File.WriteAllText(strFichero.Replace(".BUF", ".DAT").Replace("\", "/"), strDatos & If(blnCierra, "[/Datos]" & vbCrLf, ""))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Return strFichero
    End Function

    ''' <summary>
    ''' Only the values are compared; callers compare the timestamps on their own where they matter.
    ''' </summary>
    Private Shared Sub subComparaMuestra(udtEsperado As clsAdquisicion.udtDatoBuffer, udtLeido As clsAdquisicion.udtDatoBuffer)
        Assert.Equal(udtEsperado.sngValores, udtLeido.sngValores)
        Assert.Equal(udtEsperado.shtValores, udtLeido.shtValores)
    End Sub

    <Fact>
    Public Sub Demanda_ReproducidaComoEnHamster_MuestraAMuestraHastaFinBuffer()
        ' Two samples on one day and two on the next, one minute apart across midnight, so moving
        ' the start a day forward must skip exactly two.
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 11:58:00 PM#, 0, 1.5, 2, 1), udtMuestra(#1/29/2024 11:59:00 PM#, 0, 1.25, 2, 2),
                                                            udtMuestra(#1/30/2024#, 0, 3.5, 4, 3), udtMuestra(#1/30/2024 12:01:00 AM#, 0, 3.75, 4, 4)}
        Dim strCarpetaDatos As String = strCarpeta()
        Dim strFichero As String = strGraba(strCarpetaDatos, clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        Dim clsError As New clsError
        ' The buffer and log folders sit under the data folder; no images are given because no
        ' window is opened.
        Dim clsAdq As New clsAdquisicion(strCarpetaDatos, strCarpetaDatos & "\GrabacionesBuffer", strCarpetaDatos & "\Log", strCarpetaDatos, 6, 6, enuNivelLog.gNinguno, clsError, Nothing)
        ' The recording device is added and made current before it is used, the same way the main
        ' window does it.
        clsAdq.subDispositivoAnade(clsError, New clsDispositivoGrabacion(clsAdq))
        clsAdq.proDispositivoActualFijaId = clsAdq.proDispositivoGrabacion.proId
        Dim clsGrabacion As clsDispositivoGrabacion = clsAdq.proDispositivoGrabacion
        Dim intLeidas As Integer

        ' frmPrincipal: subGrabacionDemaConfigura y subGrabacionManualColocaMarco
        clsGrabacion.proFicheroDatos = strFichero
        ' Reading the header sets the start date to the header's day with its time part dropped,
        ' and sets the mode to the one written.
        clsGrabacion.subPuntoInicial(clsError)
        Assert.Equal(#1/29/2024#, clsGrabacion.proFechaInicio)
        Assert.Equal(clsAdquisicion.enuModo.gDemanda, clsGrabacion.proModo)
        clsGrabacion.enuFijaMuestraInicial(clsGrabacion.proFechaInicio, clsError)
        ' The state is checked before each read, so the loop stops at gFinBuffer without reading
        ' past the last sample.
        Do
            If clsGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then Exit Do
            clsGrabacion.subInstProximoDato(clsError)
            Assert.Equal(udtMuestras(intLeidas).dtmFecha, clsGrabacion.proDatoBuffer.dtmFecha)
            subComparaMuestra(udtMuestras(intLeidas), clsGrabacion.proDatoBuffer)
            intLeidas += 1
        Loop
        ' Every written sample was read, in order, and none was added.
        Assert.Equal(udtMuestras.Length, intLeidas)

        ' Un día adelante empieza en la primera muestra del 30
        Assert.Equal(clsRecorreBuffer.enuEstadoLectura.gNada, clsGrabacion.enuFijaMuestraInicial(#1/30/2024#, clsError))
        ' After the start moves one day forward, the first read returns the first sample of the
        ' second day.
        clsGrabacion.subInstProximoDato(clsError)
        Assert.Equal(#1/30/2024#, clsGrabacion.proDatoBuffer.dtmFecha)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Integridad_GrabacionCortada_SeCierraConLaFechaDeLaUltimaMuestra()
        ' Written without closing, so the header has no end time and the data file has no [/Datos]
        ' line.
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3), udtMuestra(#1/29/2024 10:17:00 AM#, 0, 1.6, 2.2, 4)}
        Dim strFichero As String = strGraba(strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, False)
        Dim clsError As New clsError
        Dim clsHerramientas As New clsHerramientasFicheroDatos(strFichero, "", Nothing)

        ' True here means the test found a problem; after the correction the same test returns
        ' False.
        Assert.True(clsHerramientas.blnIntegridadTest(clsError))
        clsHerramientas.subIntegridadCorreccion(clsError)
        Assert.False(clsHerramientas.blnIntegridadTest(clsError))

        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        ' The end time written by the correction is the timestamp of the last sample, not the time
        ' in the header.
        Assert.Equal("2024_01_29_10_17_00", clsRecorre.proFechaFinGrabacion)
        ' The reader is released before the data file is read directly with File.ReadAllLines.
        clsRecorre.subLibera()
        Dim strLineas() As String = File.ReadAllLines(strFichero.Replace(".BUF", ".DAT").Replace("\", "/"))
        Assert.Equal("[/Datos]", strLineas(strLineas.Length - 1))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Grabaciones_ListaDetalleConComentarioYBorrado()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3)}
        Dim strFichero As String = strGraba(strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        ' The folder is everything before the last '\' of the returned path.
        Dim strDirectorio As String = strFichero.Substring(0, strFichero.LastIndexOf("\"))
        Dim clsImagenes As clsImagenes = HerramientasTests.clsImagenesPrueba()
        Dim clsError As New clsError
        Dim frmGrabaciones As New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, strDirectorio, clsError, clsImagenes)
        Dim treGrabaciones As TreeView = CType(frmGrabaciones.Controls.Find("treeGrabaciones", True)(0), TreeView)

        ' Se elige la grabación y se acepta; los llamadores la leen tras ShowDialog
        Dim tmrElige As New Timer With {.Interval = 100}
        ' The timer ticks on the UI thread while ShowDialog runs its loop; it stops itself first,
        ' so it selects the first recording and presses the accept button only once.
        AddHandler tmrElige.Tick, Sub()
                                      tmrElige.Stop()
                                      treGrabaciones.SelectedNode = treGrabaciones.Nodes(0).Nodes(0)
                                      CType(frmGrabaciones.Controls.Find("cmdBoton1", True)(0), Button).PerformClick()
                                  End Sub
        tmrElige.Start()
        ' Before the dialog opens, the list holds one recording under the first node.
        Assert.Equal(1, treGrabaciones.Nodes(0).Nodes.Count)
        Assert.Equal(DialogResult.OK, frmGrabaciones.ShowDialog())
        ' The chosen name has no extension, and the title starts with the formatted start time
        ' followed by "->".
        Assert.Equal("2024_01_29_10_15_00_BufferMotor", frmGrabaciones.proNombreFichero)
        Assert.StartsWith("29/01/2024 10:15:00->", frmGrabaciones.proTitulo)

        ' Detalle: Aceptar guarda el comentario en la cabecera
        Dim frmDetalle As New frmRecorreBufferGrabacionesDetalle(clsImagenes, strDirectorio, frmGrabaciones.proNombreFichero & ".BUF")
        ' The comment is typed, and then the private click handler is called directly, with
        ' Nothing as the sender.
        HerramientasTests.subTexto(frmDetalle, "txtComentario", "Jaula 1")
        HerramientasTests.subEjecuta(frmDetalle, "cmdAceptar_Click", Nothing, EventArgs.Empty)
        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        ' A new reader of the same .BUF shows that the comment was written to the header.
        Assert.Equal("Jaula 1", clsRecorre.proComentario)
        clsRecorre.subLibera()

        ' Borrar, tras aceptar el mensaje, quita los dos ficheros y la grabación de la lista
        HerramientasTests.subEjecuta(frmGrabaciones, "subBorrarGrabacion")
        ' subEjecuta's timer accepts the confirmation, so both files are deleted, the node is
        ' removed, and the folder is left empty.
        Assert.Equal(0, treGrabaciones.Nodes(0).Nodes.Count)
        Assert.Empty(Directory.GetFiles(strDirectorio.Replace("\", "/")))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

End Class
