Imports System.IO
Imports V15_LibClasesVB

''' <summary>
''' Ventana principal de Simulación Neuronas: arranque, configuración, documentos de texto y de
''' datos, búsqueda y salida.
''' </summary>
Public Class ProgramaTests

    ' Configuración como la escribe subGuardaConfiguracion, con apertura automática del fichero dado
    Private Shared Sub subEscribeConfiguracion(ByVal strAperturaFichero As String)
        Directory.CreateDirectory(strDirectorioDatos())
        File.WriteAllText(strFicheroConfiguracion(), "[General]" & vbCrLf & "versión=Versión 1.0" & vbCrLf & "Nivel Log=0" & vbCrLf &
                          "Guarda Configuración=True" & vbCrLf & "Apertura Automática Activa=True" & vbCrLf &
                          "Apertura Automática Fichero=" & strAperturaFichero & vbCrLf & "Apertura Automática Maximiza=False" & vbCrLf)
    End Sub

    Private Shared Function strTexto(ByVal frmTexto As Form) As String
        Return DirectCast(objMiembro(frmTexto, "rtbTexto"), RichTextBox).Text
    End Function

    <Fact>
    Public Sub Arranque_LeeLaConfiguracionYAbreElDocumentoAutomatico()
        Dim strDir As String = strDirectorioNuevo()
        Directory.CreateDirectory(strDir)
        File.WriteAllText(Path.Combine(strDir, "Apuntes.txt"), "Potencial de reposo -80 mV")
        subEscribeConfiguracion(Path.Combine(strDir, "Apuntes.txt"))

        Dim frm As frmMDIPrincipal = frmArranca(True)
        Try
            Assert.True(DirectCast(objMiembro(frm, "mnuArcGuardaConfiguracion"), ToolStripMenuItem).Checked)
            Assert.True(DirectCast(objMiembro(frm, "mnuArcAperturaAutomatica"), ToolStripMenuItem).Checked)
            Dim frmTexto As Form = Assert.Single(frm.MdiChildren)
            Assert.IsType(Of frmHijoTexto)(frmTexto)
            Assert.Equal("Apuntes", frmTexto.Text)
            Assert.Equal("Potencial de reposo -80 mV", strTexto(frmTexto))
            ' Sin licencia de adquisición su menú no se ve
            Assert.False(DirectCast(objMiembro(frm, "mnuAdquisicion"), ToolStripMenuItem).Visible)
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Salida_GuardaLaConfiguracionQueLeeElSiguienteArranque()
        Dim strDir As String = strDirectorioNuevo()
        Directory.CreateDirectory(strDir)
        File.WriteAllText(Path.Combine(strDir, "Linea.txt"), "b")
        ' Primer arranque: sin fichero de configuración
        File.Delete(strFicheroConfiguracion())

        ' El programa en otro proceso (la salida lo termina): fichero en la línea de comandos
        Dim psi As New ProcessStartInfo("mono", """" & GetType(ProgramaTests).Assembly.Location & """ """ & Path.Combine(strDir, "Linea.txt") & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim prc As Process = Process.Start(psi)
        Dim strSalida As String = prc.StandardOutput.ReadToEnd()
        Assert.True(prc.WaitForExit(60000))
        Assert.Equal(0, prc.ExitCode)
        Assert.Contains("ABIERTO:Linea", strSalida)

        Dim frm As frmMDIPrincipal = frmArranca(True)
        Try
            Assert.True(DirectCast(objMiembro(frm, "mnuArcGuardaConfiguracion"), ToolStripMenuItem).Checked)
            Assert.False(DirectCast(objMiembro(frm, "mnuArcAperturaAutomatica"), ToolStripMenuItem).Checked)
            Assert.Empty(frm.MdiChildren)
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub NuevoDocumentoDeTexto_GuardadoYAbiertoConSuTexto()
        Dim strDir As String = strDirectorioNuevo()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmTexto As Form = frmNuevo(frm, "Archivo de Texto", "Notas", strDir)
            Assert.True(Directory.Exists(strDir))
            DirectCast(objMiembro(frmTexto, "rtbTexto"), RichTextBox).Text = "Sinapsis excitadora" & vbLf & "PESP 1"
            subPulsa(frmTexto, "mnuArcGuardar")
            subPulsa(frmTexto, "mnuArcCerrar")
            Assert.Empty(frm.MdiChildren)

            frmTexto = frmAbre(frm, Path.Combine(strDir, "Notas.txt"))
            Assert.Equal("Sinapsis excitadora" & vbLf & "PESP 1", strTexto(frmTexto))
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub DocumentoDeDatos_GuardaYAbreSusCeldas()
        Dim strDir As String = strDirectorioNuevo()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmDatos As Form = frmNuevo(frm, "Archivo de Datos", "Registro", strDir)
            Dim f1 As AxTTF160.AxF1Book = DirectCast(objMiembro(frmDatos, "AxF1Book"), AxTTF160.AxF1Book)
            f1.EntryRC(1, 1) = "Tiempo"
            f1.EntryRC(1, 2) = "Potencial"
            f1.NumberRC(2, 1) = 0.5
            f1.NumberRC(2, 2) = -71.25
            subPulsa(frmDatos, "mnuArcGuardar")
            subPulsa(frmDatos, "mnuArcCerrar")

            frmDatos = frmAbre(frm, Path.Combine(strDir, "Registro.vts"))
            f1 = DirectCast(objMiembro(frmDatos, "AxF1Book"), AxTTF160.AxF1Book)
            Assert.Equal("Tiempo", f1.TextRC(1, 1))
            Assert.Equal("Potencial", f1.TextRC(1, 2))
            Assert.Equal(0.5, f1.NumberRC(2, 1))
            Assert.Equal(-71.25, f1.NumberRC(2, 2))
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Texto_BuscaSiguienteYReemplaza()
        Dim strDir As String = strDirectorioNuevo()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmTexto As Form = frmNuevo(frm, "Archivo de Texto", "Axon", strDir)
            Dim rtb As RichTextBox = DirectCast(objMiembro(frmTexto, "rtbTexto"), RichTextBox)
            rtb.Text = "Umbral del axón; umbral de disparo; UMBRAL fijo; umbrales"
            rtb.Select(0, 0)

            ' Buscar: "umbral" sin distinguir mayúsculas, palabra completa
            subPulsa(frmTexto, "mnuEdiBuscar")
            Dim frmBusqueda As frmBusquedaHijoTexto = modDeclaracionesPlataforma.gfrmBusquedaReemplazosTexto
            DirectCast(objMiembro(frmBusqueda, "txtBuscar"), TextBox).Text = "umbral"
            DirectCast(objMiembro(frmBusqueda, "chkPalabraCompleta"), CheckBox).Checked = True
            subPulsa(frmBusqueda, "cmdBuscarSiguiente")
            Assert.Equal(0, rtb.SelectionStart)
            ' Buscar siguiente (F3) sin la ventana sigue desde la última posición
            subPulsa(frmTexto, "mnuEdiBuscarSiguiente")
            Assert.Equal(17, rtb.SelectionStart)
            subPulsa(frmTexto, "mnuEdiBuscarSiguiente")
            Assert.Equal(36, rtb.SelectionStart)
            Assert.Equal(6, rtb.SelectionLength)

            ' Reemplazar todo distinguiendo mayúsculas, palabra completa: sólo cambia "umbral de disparo"
            subPulsa(frmTexto, "mnuEdiReemplazar")
            DirectCast(objMiembro(frmBusqueda, "txtBuscar"), TextBox).Text = "umbral"
            DirectCast(objMiembro(frmBusqueda, "txtReemplazar"), TextBox).Text = "límite"
            DirectCast(objMiembro(frmBusqueda, "chkMayusculas"), CheckBox).Checked = True
            subContesta(DialogResult.OK)
            subPulsa(frmBusqueda, "cmdReemplazarTodo")
            Assert.Equal("Umbral del axón; límite de disparo; UMBRAL fijo; umbrales", rtb.Text)
            Assert.Empty(lstErrores)
        Finally
            frmBusquedaDescarta()
            subCierra(frm)
        End Try
    End Sub

    Private Shared Sub frmBusquedaDescarta()
        If modDeclaracionesPlataforma.gfrmBusquedaReemplazosTexto IsNot Nothing Then modDeclaracionesPlataforma.gfrmBusquedaReemplazosTexto.Dispose()
        modDeclaracionesPlataforma.gfrmBusquedaReemplazosTexto = Nothing
    End Sub

End Class

''' <summary>
''' Adquisición tras la puerta de la licencia (que sigue cerrada): el dispositivo USB, su
''' configuración y los documentos de gráficos de adquisición, creados como los crea
''' frmMDIPrincipal cuando la licencia los permite.
''' </summary>
Public Class AdquisicionTests

    Private Shared Function clsAdquisicionTrasLicencia(ByVal frm As frmMDIPrincipal) As V15_LibreriaDispositivos.clsAdquisicion
        Dim clsError As New clsError
        Dim clsAdq = DirectCast(objMiembro(frm, "_clsAdquisicion"), V15_LibreriaDispositivos.clsAdquisicion)
        clsAdq.proLicActivoModoInstantaneo = True   ' los dos modos, como la licencia "X"
        clsAdq.proLicActivoModoDemanda = True
        clsAdq.subDispositivoAnade(clsError, New V15_LibreriaDispositivos.clsDispositivoUSBDRV(clsAdq))
        subLlama(frm, "subUSBDRVConfigura", clsError)
        clsAdq.subDispositivoActualFijaUSBDRV()
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Return clsAdq
    End Function

    ' Archivo > Nuevo > Gráfico Adquisición: el documento y su asistente con intGraficos gráficos
    Private Shared Function frmGraficoAdquisicion(ByVal frm As frmMDIPrincipal, ByVal strNombre As String, ByVal strDir As String, ByVal intGraficos As Integer) As frmHijoAdquisicionGraficos
        Dim clsError As New clsError
        Dim frmGrafico As New frmHijoAdquisicionGraficos(strNombre, strDir, clsError, clsAdquisicionTrasLicencia(frm), frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico, 1, frmHijoAdquisicionGraficos.enuDistribucionGraficos.gAnchura)
        subAtiende(Of frmAsistenteHijoAdquisicionGraficos)(
            Sub(f)
                DirectCast(objMiembro(f, "cboNumeroGrafos"), ComboBox).SelectedIndex = intGraficos - 1
                For k As Integer = 0 To intGraficos
                    subPulsa(f, "cmdFinalizar")
                Next
            End Sub)
        Assert.Equal(DialogResult.OK, frmGrafico.enuGraficoNuevo(clsError))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frmGrafico.MdiParent = frm
        frmGrafico.Show()
        Return frmGrafico
    End Function

    <Fact>
    Public Sub GraficoAdquisicion_GuardadoYAbiertoConSusGraficosYCanales()
        Dim strDir As String = strDirectorioNuevo()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmGrafico = frmGraficoAdquisicion(frm, "Ensayo", strDir, 2)
            subPulsa(frmGrafico, "mnuArcGuardar")
            ' Segunda vez con otra fórmula en el gráfico 2: el .gpd se abre con la última
            DirectCast(objMiembro(frmGrafico, "_strCanalesCompuestos"), String(,))(1, 0) = "CA1"
            subPulsa(frmGrafico, "mnuArcGuardar")
            frmGrafico.Dispose()

            ' Apertura de un .gpd como subAbreDocumento
            Dim clsError As New clsError
            Dim frmAbierto As New frmHijoAdquisicionGraficos("Ensayo", strDir, clsError, DirectCast(objMiembro(frm, "_clsAdquisicion"), V15_LibreriaDispositivos.clsAdquisicion), frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico, 1, frmHijoAdquisicionGraficos.enuDistribucionGraficos.gAnchura)
            frmAbierto.subLeeDatosGrafico(clsError)
            Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
            Assert.Equal(2, frmAbierto.proGraficoPagina.proGraficosNumero)
            Assert.Equal("CA1", DirectCast(objMiembro(frmAbierto, "_strCanalesCompuestos"), String(,))(1, 0))
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub DemandaUSB_LaMuestraQueSeGrabaEsLaQueLeeDeLaPlaca()
        Dim frm As frmMDIPrincipal = frmArranca()
        Dim clsAdq = clsAdquisicionTrasLicencia(frm)
        Dim clsError As New clsError
        Try
            ' El evento de demanda Medida por defecto del dispositivo, con 4 canales desde el 0
            clsAdq.proModo = V15_LibreriaDispositivos.clsAdquisicion.enuModo.gDemanda
            Dim udtMedida As New V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda
            udtMedida.subReserva(0, 18)
            udtMedida.subCargaEvento(clsAdq.proDispositivoUSBDRV.proDemaEventos.Split("~"c)(0))
            udtMedida.btyDatosComando(3) = 4
            udtMedida.dtmFechaSiguiente = #1/29/2024 10:15:00 AM#
            subLlama(frm, "subAdquisicionDemandaOperacionAdquiere", clsError, udtMedida)
            Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
            ' Medio segundo sin eventos (la placa muestrea a 10 M/s en instantáneo): no hay más lecturas
            Dim dtmFin As Date = Now.AddMilliseconds(500)
            Do While Now < dtmFin
                Application.DoEvents()
            Loop

            ' Lo que graba el evento Graba: la lectura del evento, con su hora. La placa simulada da en cada canal
            ' 2,5 + 2 sen(t + canal) V: tres canales seguidos leídos a la vez cumplen (v0 - 2,5) + (v2 - 2,5) = 2 cos(1) (v1 - 2,5)
            Dim udtDato = DirectCast(objMiembro(frm, "_udtDemandaDatoBuffer"), V15_LibreriaDispositivos.clsAdquisicion.udtDatoBuffer)
            Assert.Equal(udtMedida.dtmFechaSiguiente, udtDato.dtmFecha)
            Dim sngV() As Single = udtDato.sngValores.Take(4).Select(Function(v) v - 2.5F).ToArray()
            For k As Integer = 1 To 2
                Assert.InRange(sngV(k - 1) + sngV(k + 1) - 2 * Math.Cos(1) * sngV(k), -0.02, 0.02)
            Next
        Finally
            clsAdq.proDispositivoUSBDRV.subInstPara(clsError)
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub PropiedadesUSB_AceptarTomaLasMuestrasYConservaLaEscalaDeMuestras()
        Dim frm As frmMDIPrincipal = frmArranca()
        Dim clsAdq = clsAdquisicionTrasLicencia(frm)
        Try
            ' Adquisición > Propiedades, Instantáneo: 5 M y Aceptar; la escala de 002 (gUnidades) no está en la lista
            subAtiende(Of V15_LibreriaDispositivos.frmDispositivoUSBDRVPropiedades)(
                Sub(f)
                    f.proInstMuestrasMaximas = 5
                    subPulsa(f, "cmdAceptar")
                End Sub)
            subLlama(frm, "subAdquisicionPropiedades")
            Assert.Equal(5S, clsAdq.proDispositivoUSBDRV.proInstMuestrasMaximas)
            Assert.Equal(enuEscalaTemporal.gUnidades, clsAdq.proDispositivoUSBDRV.proInstEscalaTemporal)
        Finally
            subCierra(frm)
        End Try
    End Sub

    ' El dispositivo Grabación añadido y configurado como en el arranque con su licencia, y elegido
    Private Shared Function clsAdquisicionGrabacion(ByVal frm As frmMDIPrincipal) As V15_LibreriaDispositivos.clsAdquisicion
        Dim clsAdq = DirectCast(objMiembro(frm, "_clsAdquisicion"), V15_LibreriaDispositivos.clsAdquisicion)
        Dim clsError As New clsError
        clsAdq.subDispositivoAnade(clsError, New V15_LibreriaDispositivos.clsDispositivoGrabacion(clsAdq))
        subLlama(frm, "subGrabacionConfigura", clsError)
        clsAdq.subDispositivoActualFijaGrabacion()
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Return clsAdq
    End Function

    ' Una grabación de demanda de intMuestras muestras de 8 canales, una cada 10 s (1,5; 3,25; 5...), leída a 10
    ' muestras por segundo, en el dispositivo Grabación en reproducción automática; con un gráfico de demanda.
    ' Inicia y su tarea de demanda, que vuelve cuando la adquisición está parada (o a los 10 s); devuelve el .DAT.
    Private Shared Function strReproduceDemanda(ByVal frm As frmMDIPrincipal, ByVal intMuestras As Integer) As String
        Dim clsAdq = DirectCast(objMiembro(frm, "_clsAdquisicion"), V15_LibreriaDispositivos.clsAdquisicion)
        Dim strBuf As String = strDirectorioNuevo() & "\2024_01_29_10_15_00_BufferMotor.BUF"
        Dim strDat As String = strBuf.Replace("\", "/").Replace(".BUF", ".DAT")
        Directory.CreateDirectory(Path.GetDirectoryName(strDat))
        File.WriteAllText(strBuf.Replace("\", "/"), "[General]" & vbCrLf & "Modo=1" & vbCrLf & "Fecha=2024_01_29_10_15_00" & vbCrLf & "Escala=0" & vbCrLf & "Número Muestras Escala=10" & vbCrLf &
                          "Número Entradas Analógicas=8" & vbCrLf & "Número Entradas Digitales=1" & vbCrLf & "[Datos Finales]" & vbCrLf &
                          "Fin Grabación=" & #1/29/2024 10:15:00 AM#.AddSeconds(10 * (intMuestras - 1)).ToString("yyyy_MM_dd_HH_mm_ss") & vbCrLf)
        File.WriteAllText(strDat, "[Datos]" & vbCrLf & String.Concat(Enumerable.Range(0, intMuestras).Select(Function(k) #1/29/2024 10:15:00 AM#.AddSeconds(10 * k).ToString("dd/MM/yyyy HH:mm:ss") & ";" & (1.5 + 1.75 * k).ToString() & ";0;0;0;0;0;0;0;0;" & vbCrLf)) & "[/Datos]" & vbCrLf)

        clsAdq.proModo = V15_LibreriaDispositivos.clsAdquisicion.enuModo.gDemanda
        frmGraficoAdquisicion(frm, "Reproduccion", strDirectorioNuevo(), 1)
        clsAdquisicionGrabacion(frm)
        clsAdq.proDispositivoGrabacion.proFicheroDatos = strBuf
        clsAdq.proDispositivoGrabacion.proModoEjecucion = V15_LibreriaDispositivos.clsDispositivoGrabacion.enuModoEjecucion.gReproduceAuto

        Dim tmrGuarda As New Timer With {.Interval = 10000}
        AddHandler tmrGuarda.Tick, Sub() clsAdq.proEstado = V15_LibreriaDispositivos.clsAdquisicion.enuEstado.Parada
        tmrGuarda.Start()
        subLlama(frm, "subAdquisicionInicia")
        subLlama(frm, "tmrAdquisicionDemandaActivaTareas_Tick", Nothing, EventArgs.Empty)
        tmrGuarda.Dispose()
        Return strDat
    End Function

    <Fact>
    Public Sub DemandaGrabacion_LaReproduccionPintaLosValoresDeLaGrabacion()
        Dim frm As frmMDIPrincipal = frmArranca()
        Dim clsError As New clsError
        Try
            strReproduceDemanda(frm, 2)
            Dim frmGrafico = frm.MdiChildren.OfType(Of frmHijoAdquisicionGraficos)().Single()

            ' El trazo del canal 0 tiene las dos muestras, con su fecha y su valor
            Dim clsTrazo = DirectCast(objMiembro(frmGrafico.proGraficoPagina.proGrafico(0), "_clsTrazo"), clsGraficoTrazo())(0)
            Dim dtmX As Date, sngY As Single
            Assert.Equal(2, clsTrazo.proBufferNumero)
            clsTrazo.subBufferLeeMuestra(clsError, 1, dtmX, sngY)
            Assert.Equal(#1/29/2024 10:15:10 AM#, dtmX)
            Assert.Equal(3.25F, sngY)
            Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Finally
            subCierra(frm)
        End Try
    End Sub

    ' Para a los 300 ms de una reproducción de 100 muestras: el lector se para y suelta el .DAT
    <Fact>
    Public Sub DemandaGrabacion_ParaDetieneLaReproduccionYSueltaElDAT()
        Dim frm As frmMDIPrincipal = frmArranca()
        Dim tmrPara As New Timer With {.Interval = 300}
        AddHandler tmrPara.Tick, Sub()
                                     tmrPara.Stop()
                                     subLlama(frm, "subAdquisicionPara")
                                 End Sub
        Try
            tmrPara.Start()
            Dim strDat As String = strReproduceDemanda(frm, 100)
            Assert.False(tmrPara.Enabled)
            File.Open(strDat, FileMode.Open, FileAccess.Write).Dispose()
            Assert.Empty(lstErrores)
        Finally
            tmrPara.Dispose()
            subCierra(frm)
        End Try
    End Sub

    ' Grabación sin fichero elegido (como en un primer arranque): Inicia da el error del dispositivo y la adquisición
    ' vuelve a parada, en instantáneo y en demanda (donde la tarea de demanda lo registra y para)
    <Fact>
    Public Sub GrabacionSinFichero_IniciaDaSuErrorYQuedaParada()
        Dim frm As frmMDIPrincipal = frmArranca()
        Dim clsAdq = clsAdquisicionGrabacion(frm)
        Try
            Assert.Equal("", clsAdq.proDispositivoGrabacion.proFicheroDatos)

            subLlama(frm, "subAdquisicionInicia")
            Assert.Equal(V15_LibreriaDispositivos.clsAdquisicion.enuEstado.Parada, clsAdq.proEstado)
            Assert.Single(lstErrores)

            clsAdq.proModo = V15_LibreriaDispositivos.clsAdquisicion.enuModo.gDemanda
            subLlama(frm, "subAdquisicionInicia")
            subLlama(frm, "tmrAdquisicionDemandaActivaTareas_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(V15_LibreriaDispositivos.clsAdquisicion.enuEstado.Parada, clsAdq.proEstado)
            Assert.Contains("Antes de iniciar", lstErrores.Last())
        Finally
            subCierra(frm)
        End Try
    End Sub
End Class
