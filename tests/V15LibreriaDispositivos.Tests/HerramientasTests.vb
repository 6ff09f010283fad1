Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' Herramientas de análisis y de Access sobre grabaciones hechas por el programa, por el código de
' sus ventanas
<Collection("Grabaciones")>
Public Class HerramientasTests

    ' Acepta los mensajes modales con que terminan las herramientas
    Friend Shared Function tmrAceptaMensajes() As Timer
        ' Every 100 this sets OK on each open frmMensaje, which closes a modal message. The list
        ' is copied first because closing forms changes Application.OpenForms. Callers must
        ' dispose the timer so it stops.
        Dim tmrMensajes As New Timer With {.Interval = 100}
        AddHandler tmrMensajes.Tick, Sub()
                                         For Each frmAbierto As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If TypeOf frmAbierto Is frmMensaje Then frmAbierto.DialogResult = DialogResult.OK
                                         Next
                                     End Sub
        tmrMensajes.Start()
        Return tmrMensajes
    End Function

    ' Imágenes de la aplicación (Recursos/Iconos junto a las pruebas)
    Friend Shared Function clsImagenesPrueba() As clsImagenes
        ' Uses the Iconos folder beside the test binaries. The new error collector is not kept.
        Return New clsImagenes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Iconos"), New clsError)
    End Function

    ' Ejecuta un procedimiento privado de la ventana, como sus botones, aceptando sus mensajes
    Friend Shared Sub subEjecuta(frmVentana As Form, strMetodo As String, ParamArray objArgumentos() As Object)
        ' The timer runs before the call because the procedure may open modal messages. Only
        ' private instance methods are found, and exceptions from the invoked method come wrapped
        ' in TargetInvocationException.
        Dim tmrMensajes As Timer = tmrAceptaMensajes()
        frmVentana.GetType().GetMethod(strMetodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmVentana, objArgumentos)
        tmrMensajes.Dispose()
    End Sub
    ''' <summary>
    ''' For procedures whose only argument is an error collector: a new one is passed and returned,
    ''' so the caller can inspect it.
    ''' </summary>
    Friend Shared Function clsEjecuta(frmVentana As Form, strMetodo As String) As clsError
        Dim clsError As New clsError
        subEjecuta(frmVentana, strMetodo, clsError)
        Return clsError
    End Function

    ' Pulsa el botón de la barra de herramientas de la ventana
    Private Shared Sub subPulsaBoton(frmVentana As Form, intBoton As Integer)
        ' The toolbar is found by name, and its click handler is called with the button at that
        ' index, just as a click would raise it.
        Dim tlbBarra = CType(frmVentana.Controls.Find("tlbBarraHerramientas", True)(0), ToolBar)
        subEjecuta(frmVentana, "tooBarraHerramientas_ButtonClick", tlbBarra, New ToolBarButtonClickEventArgs(tlbBarra.Buttons(intBoton)))
    End Sub

    Friend Shared Sub subTexto(frmVentana As Form, strControl As String, strTexto As String)
        ' Takes the first control with that name, searching all nested containers.
        frmVentana.Controls.Find(strControl, True)(0).Text = strTexto
    End Sub

    ' Lee todas las muestras de una grabación de demanda
    Private Shared Function lstMuestras(strFichero As String, clsError As clsError) As List(Of String)
        ' Returns one formatted line for each sample in a recording, so whole files can be
        ' compared as lists of strings.
        Dim lstLeidas As New List(Of String)
        Dim udtDato As New clsAdquisicion.udtDatoBuffer
        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        ' The buffer is sized from the header's input counts before any sample is read into it.
        udtDato.subReserva(clsRecorre.proNumeroEntradasAnalogicas, clsRecorre.proNumeroEntradasDigitales)
        clsRecorre.enuDemaFijaIniciofichero(clsError)
        ' Moves to the start of the file and reads while the next move returns gNada; any other
        ' state ends the loop.
        Do While clsRecorre.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gNada
            clsRecorre.subLeeDatoBuffer(clsError, udtDato)
            ' No mode is passed, so the lines look like "time;a0;a1;d0;", as in the assertions
            ' below.
            lstLeidas.Add(clsRecorre.strEscribeDatoBufferCadena(clsError, udtDato))
        Loop
        ' The file is released so that later steps can open it or overwrite it.
        clsRecorre.subLibera()
        Return lstLeidas
    End Function

    <Fact>
    Public Sub Compactacion_Demanda_MediaPorPeriodoElegido()
        ' Una muestra por minuto de 10:00 a 10:20: el canal 0 vale 2, 4, 6 y 8 en cada tramo de 5 minutos
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        ' Minute 0 gives Max(0, 1) = 1, so 0 \ 5 = 0 and the value is 2. Minutes 1 to 5 also give
        ' 2, 6 to 10 give 4, 11 to 15 give 6, and 16 to 20 give 8.
        For intMinuto As Integer = 0 To 20
            udtMuestras.Add(GrabacionTests.udtMuestra(#1/29/2024 10:00:00 AM#.AddMinutes(intMinuto), 0, 2 * (1 + (Math.Max(intMinuto, 1) - 1) \ 5), 1, 0))
        Next
        Dim strFichero As String = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras.ToArray(), True)
        Dim clsError As New clsError
        Dim clsHerramientas As New clsHerramientasFicheroDatos(strFichero, "", Nothing)

        ' A period of 5 is typed and the compaction button's handler is called; the result is
        ' written beside the source with the _TMP_COM suffix.
        Dim frmCompacta As New frmHerramientasAnalisisDatosCompactarDatos(clsError, clsHerramientas)
        subTexto(frmCompacta, "txtSalidaPeriodo", "5")
        subEjecuta(frmCompacta, "cmdCompacta_Click", Nothing, EventArgs.Empty)
        frmCompacta.Dispose()

        Dim lstCompactadas As List(Of String) = lstMuestras(strFichero.Replace(".BUF", "_TMP_COM.BUF"), clsError)
        ' One row per period, stamped at the period's end. Channel 0 is the mean of one constant
        ' value, and the other fields stay as written.
        Assert.Equal({"29/01/2024 10:05:00;2;1;0;", "29/01/2024 10:10:00;4;1;0;", "29/01/2024 10:15:00;6;1;0;", "29/01/2024 10:20:00;8;1;0;"}, lstCompactadas)

        ' Media aritmética y suma de cada tramo (de 10:00 a 10:05 van seis muestras): el canal 0 vale el minuto y la entrada digital 1
        udtMuestras.Clear()
        ' Channel 0 equals the minute and the digital input is 1, so the mean and the sum can be
        ' told apart.
        For intMinuto As Integer = 0 To 10
            udtMuestras.Add(GrabacionTests.udtMuestra(#1/29/2024 10:00:00 AM#.AddMinutes(intMinuto), 0, intMinuto, 1, 1))
        Next
        strFichero = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras.ToArray(), True)
        ' The same error collector is reused, so the last check covers both compactions.
        frmCompacta = New frmHerramientasAnalisisDatosCompactarDatos(clsError, New clsHerramientasFicheroDatos(strFichero, "", Nothing))
        subTexto(frmCompacta, "txtSalidaPeriodo", "5")
        subEjecuta(frmCompacta, "cmdCompacta_Click", Nothing, EventArgs.Empty)
        frmCompacta.Dispose()
        ' Minutes 0 to 5 give a mean of 15 / 6 = 2.5 and a digital sum of 6. Minutes 6 to 10 give
        ' 40 / 5 = 8 and a sum of 5. Analog values are averaged and digital values are summed.
        Assert.Equal({"29/01/2024 10:05:00;2,5;1;6;", "29/01/2024 10:10:00;8;1;5;"}, lstMuestras(strFichero.Replace(".BUF", "_TMP_COM.BUF"), clsError))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Access_GrabacionABaseDeDatosYVuelta_MismaCabeceraYMuestras()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {GrabacionTests.udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3), GrabacionTests.udtMuestra(#1/29/2024 10:17:00 AM#, 0, 1.6, 2.2, 4)}
        Dim strFichero As String = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        Dim strDirectorio As String = strFichero.Substring(0, strFichero.LastIndexOf("\"))
        ' The Access templates are read from the Plantillas folder beside the test binaries.
        Dim strPlantillas As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plantillas")
        Dim clsImagenes As clsImagenes = clsImagenesPrueba()
        Dim clsError As New clsError
        ' This constructor takes the folder, the file name and the templates separately, for the
        ' Access tools.
        Dim clsHerramientas As New clsHerramientasFicheroDatos(strDirectorio, Path.GetFileName(strFichero.Replace("\", "/")), strPlantillas, clsImagenes)
        Dim frmAccess As New frmHerramientasAccess(clsError, clsHerramientas, clsImagenes)

        ' Pestaña Grabación->Access, con los nombres que propone cmdFicheroDatos_Click
        subTexto(frmAccess, "txtOrigenGrabacion", "2024_01_29_10_15_00_BufferMotor")
        ' The source is named without an extension and the database gets the _TMP_ACC suffix,
        ' matching the names cmdFicheroDatos_Click proposes.
        subTexto(frmAccess, "txtDestinoDB", "2024_01_29_10_15_00_BufferMotor_TMP_ACC")
        clsError = clsEjecuta(frmAccess, "subGrabacionAccess")
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        ' Pestaña Access->Grabación hacia otra grabación
        subTexto(frmAccess, "txtOrigenBD", "2024_01_29_10_15_00_BufferMotor_TMP_ACC")
        ' The database is converted back into a new recording named Vuelta, in the same folder.
        subTexto(frmAccess, "txtDestinoGrabacion", "Vuelta")
        clsError = clsEjecuta(frmAccess, "subAccessGrabacion")
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        ' Otra vez sin volver a elegir la base de datos: escribe de nuevo en el destino elegido, no sobre la grabación original
        File.Delete(strDirectorio.Replace("\", "/") & "/Vuelta.BUF")
        ' Vuelta.BUF is deleted first, so its presence afterwards proves the second run wrote to
        ' the same chosen destination.
        clsError = clsEjecuta(frmAccess, "subAccessGrabacion")
        Assert.True(File.Exists(strDirectorio.Replace("\", "/") & "/Vuelta.BUF"))
        ' Una base de datos que no se puede abrir se informa en la ventana de error
        File.WriteAllText(strDirectorio.Replace("\", "/") & "/Dañada.mdb", "no es una base de datos")
        ' A file with the .mdb extension that holds only text, so opening it as a database fails.
        Dim lstErrores As New List(Of String)
        Dim tmrDialogos As New Timer With {.Interval = 100}
        AddHandler tmrDialogos.Tick, Sub()
                                         For Each frmAbierto As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             ' The "owner" private field is read by reflection;
                                             ' the ?. operator gives Nothing when a form has no
                                             ' such field, so only the form hosting a FileDialog
                                             ' is handled here.
                                             Dim dlgFichero = TryCast(frmAbierto.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(frmAbierto), FileDialog)
                                             If dlgFichero IsNot Nothing Then
                                                 ' Private fields of FileDialog are used to type the
                                                 ' damaged file's path and press the open button.
                                                 CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlgFichero), ComboBox).Text = strDirectorio & "\Dañada.mdb"
                                                 CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlgFichero), Button).PerformClick()
                                             ElseIf TypeOf frmAbierto Is frmError Then
                                                 ' Each error window's first text box is recorded,
                                                 ' and the window is closed so the handler can go on.
                                                 lstErrores.Add(frmAbierto.Controls.OfType(Of TextBox)().First().Text)
                                                 frmAbierto.Close()
                                             End If
                                         Next
                                     End Sub
        tmrDialogos.Start()
        ' Opening the database goes through the file dialog and the error window, both handled by
        ' the timer above.
        subEjecuta(frmAccess, "cmdBD_Click", Nothing, EventArgs.Empty)
        tmrDialogos.Dispose()
        ' Exactly one error was shown for the damaged file.
        Assert.Equal(1, lstErrores.Count)
        frmAccess.Dispose()

        Dim clsOriginal As New clsRecorreBuffer(strFichero, clsError, Nothing)
        Dim clsVuelta As New clsRecorreBuffer(strDirectorio & "\Vuelta.BUF", clsError, Nothing)
        ' The header properties are read by name through CallByName and compared one by one
        ' between the original and the round trip.
        For Each strPropiedad As String In {"proModo", "proFechaInicioGrabacion", "proFechaFinGrabacion", "proEscalaTemporal", "proNumeroMuestras", "proNumeroEntradasAnalogicas", "proNumeroEntradasDigitales"}
            Assert.Equal(CallByName(clsOriginal, strPropiedad, CallType.Get), CallByName(clsVuelta, strPropiedad, CallType.Get))
        Next
        clsOriginal.subLibera()
        clsVuelta.subLibera()
        ' Both recordings must give the same lines, sample by sample.
        Assert.Equal(lstMuestras(strFichero, clsError), lstMuestras(strDirectorio & "\Vuelta.BUF", clsError))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub Secuencia_HuecoRellenadoYPrimerRegistroConservado()
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        ' Minute 3 is missing, so the recording has one gap.
        For Each intMinuto As Integer In {0, 1, 2, 4}
            udtMuestras.Add(GrabacionTests.udtMuestra(#1/29/2024 10:00:00 AM#.AddMinutes(intMinuto), 0, intMinuto, 1, 0))
        Next
        Dim strFichero As String = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras.ToArray(), True)
        Dim clsError As New clsError
        Dim frmSecuencia As New frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion(clsError, New clsHerramientasFicheroDatos(strFichero, "", clsImagenesPrueba()), _
                                                                                          frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gComprobarSecuencia)
        ' One minute per record is the step the sequence check expects between samples.
        subTexto(frmSecuencia, "txtMinutosGrabacion", "1")
        ' El primer clic se para en el hueco de las 10:03; el segundo lo acepta y termina
        subEjecuta(frmSecuencia, "cmdBuscarSecuencia_Click", Nothing, EventArgs.Empty)
        ' The first pass stops at the missing minute and reports it as an empty record.
        Assert.Equal("Registro Vacio", frmSecuencia.Controls.Find("lblMensaje", True)(0).Text)
        subEjecuta(frmSecuencia, "cmdBuscarSecuencia_Click", Nothing, EventArgs.Empty)

        ' The gap becomes a row of zeros at minute 3. The first record is kept, and the output
        ' goes to the _TMP_SEC file.
        Assert.Equal({"29/01/2024 10:00:00;0;1;0;", "29/01/2024 10:01:00;1;1;0;", "29/01/2024 10:02:00;2;1;0;", "29/01/2024 10:03:00;0;0;0;", "29/01/2024 10:04:00;4;1;0;"}, _
                     lstMuestras(strFichero.Replace(".BUF", "_TMP_SEC.BUF"), clsError))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub ModificaDatos_ValorEditadoPasaALaGrabacion()
        Dim udtMuestras() As clsAdquisicion.udtDatoBuffer = {GrabacionTests.udtMuestra(#1/29/2024 10:16:00 AM#, 0, 1.5, 2.25, 3), GrabacionTests.udtMuestra(#1/29/2024 10:17:00 AM#, 0, 1.6, 2.2, 4)}
        Dim strFichero As String = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras, True)
        Dim clsError As New clsError
        Dim frmModifica As New frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion(clsError, New clsHerramientasFicheroDatos(strFichero, "", clsImagenesPrueba()), _
                                                                                         frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gBusquedaDatos)
        ' The sheet control is held as Object, so EntryRC and TextRC are called late-bound.
        Dim objHoja As Object = frmModifica.Controls.Find("AxF1Book", True)(0)
        ' The form is shown so its controls are live before the search procedures run.
        frmModifica.Show()
        ' Primero: el registro 0 es la primera muestra; se edita su canal analógico 0 y se avanza
        clsEjecuta(frmModifica, "subBusquedaRegistroInicial")
        ' Row 2, column 5 of the sheet holds the first sample's timestamp, and the edit goes to
        ' row 3 of that column.
        Assert.Equal("29/01/2024 10:16:00", objHoja.EntryRC(2, 5))
        objHoja.TextRC(3, 5) = "7,5"
        clsEjecuta(frmModifica, "subBusquedaRegistroSiguiente")
        ' El segundo se edita y se vuelve al primero con el botón de inicio
        objHoja.TextRC(3, 5) = "8,5"
        ' Toolbar button 2 goes back to the first record after the second one is edited.
        subPulsaBoton(frmModifica, 2)
        ' Al cerrar se aceptan los ficheros modificados en lugar de los originales
        Dim tmrMensajes As Timer = tmrAceptaMensajes()
        ' Closing asks whether to keep the modified files, and the timer accepts; the edits then
        ' replace the original recording.
        frmModifica.Close()
        tmrMensajes.Dispose()

        ' Only analog channel 0 changed: 7,5 and 8,5. The other values and the timestamps are the
        ' same as written.
        Assert.Equal({"29/01/2024 10:16:00;7,5;2,25;3;", "29/01/2024 10:17:00;8,5;2,2;4;"}, lstMuestras(strFichero, clsError))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
    End Sub

    <Fact>
    Public Sub ModificaDatos_SalirDuranteUnaBusquedaLarga()
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        ' Three thousand samples with equal values and one minute apart make the search long
        ' enough to be interrupted.
        For intMinuto As Integer = 0 To 2999
            udtMuestras.Add(GrabacionTests.udtMuestra(#1/29/2024 10:00:00 AM#.AddMinutes(intMinuto), 0, 1, 2, 3))
        Next
        Dim strFichero As String = GrabacionTests.strGraba(GrabacionTests.strCarpeta(), clsAdquisicion.enuModo.gDemanda, udtMuestras.ToArray(), True)
        Dim clsError As New clsError
        Dim frmModifica As New frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion(clsError, New clsHerramientasFicheroDatos(strFichero, "", clsImagenesPrueba()), _
                                                                                         frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gBusquedaDatos)
        ' Se busca la fecha del primer registro, que no vuelve a aparecer; Salir a mitad de la búsqueda espera a que acabe
        Dim lstErrores As New List(Of String)
        Dim blnBuscando As Boolean
        Dim intSalidas As Integer
        ' Every 20 the handler closes and records any error window. It posts the search once with
        ' BeginInvoke, so the tick returns and the search runs from the message loop.
        Dim tmrDialogos As New Timer With {.Interval = 20}
        AddHandler tmrDialogos.Tick, Sub()
                                         For Each frmAbierto As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If TypeOf frmAbierto Is frmError Then lstErrores.Add(frmAbierto.Controls.OfType(Of TextBox)().First().Text) : frmAbierto.Close()
                                         Next
                                         Dim blnBuscar As Boolean = frmModifica.Controls.Find("cmdBuscar", True)(0).Enabled
                                         If Not blnBuscando Then
                                             blnBuscando = True
                                             frmModifica.BeginInvoke(New Action(Sub() subEjecuta(frmModifica, "cmdBuscar_Click", Nothing, EventArgs.Empty)))
                                         ElseIf intSalidas < 2 And (intSalidas = 1) = blnBuscar Then
                                             intSalidas += 1
                                             subPulsaBoton(frmModifica, 0)
                                         End If
                                     End Sub
        tmrDialogos.Start()
        ' ShowDialog returns only when an exit press closes the form, so the test waits until the
        ' search has ended.
        frmModifica.ShowDialog()
        tmrDialogos.Dispose()
        ' At least one exit press happened, and the interrupted search showed no error window.
        Assert.NotEqual(0, intSalidas)
        Assert.Empty(lstErrores)
    End Sub

End Class
