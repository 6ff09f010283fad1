Imports System.IO
Imports System.Reflection
Imports V15_LibClasesVB

''' <summary>
''' Hamster arrancado como lo hace Sub Main (modPrincipal.frmPrincipalInicia), bajo el HOME de las pruebas
''' (bin/hamster-home, en el runsettings que escribe el proyecto). Los diálogos modales se atienden
''' con un temporizador del propio hilo.
''' </summary>
Public Class HamsterTests

    ''' <summary>
    ''' One-shot actions keyed by the exact runtime type of the form they serve. subAtiende fills
    ''' this map and the timer tick removes each entry the first time a visible form of that type
    ''' appears. A second subAtiende for the same type before the form shows replaces the first.
    ''' frmArranca clears it so an action left over from an earlier test cannot fire.
    ''' </summary>
    Private Shared ReadOnly _acciones As New Dictionary(Of Type, Action(Of Form))
    ''' <summary>
    ''' A WinForms Timer ticks on the UI thread, so it keeps firing inside the message loop of any
    ''' modal ShowDialog. That is how dialogs opened by the program get answered while the test is
    ''' blocked in PerformClick. Because the field is WithEvents, assigning a new timer in
    ''' frmArranca moves the Handles binding to it.
    ''' </summary>
    Private Shared WithEvents _tmrDialogos As Timer

    ' ---- ayudas: arranque, diálogos y miembros privados de frmPrincipal ----

    Friend Shared Function strDirectorioDatos() As String
        ' The assert makes sure HOME points at the test folder before any caller uses the path, so
        ' the recursive delete in frmArranca only runs on a directory under hamster-home.
        Dim strDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Prácticas Datos", "Hamster V3.0")
        Assert.Contains("hamster-home", strDir)
        Return strDir
    End Function

    Friend Shared Function frmArranca(ByVal blnSinConfiguracion As Boolean) As frmPrincipal
        ' Deleting the data directory reproduces a first run with no saved configuration. The
        ' existence check already goes through the hamster-home assert.
        If blnSinConfiguracion AndAlso Directory.Exists(strDirectorioDatos()) Then Directory.Delete(strDirectorioDatos(), True)
        ' Starting the timer before frmPrincipalInicia lets error or other dialogs shown during
        ' startup be handled as well.
        _acciones.Clear()
        _tmrDialogos = New Timer With {.Interval = 100}
        _tmrDialogos.Start()
        Dim clsError As New clsError
        ' Startup reports problems through clsError instead of throwing, so the assert includes
        ' its message text to show why startup failed.
        Dim frm As frmPrincipal = modPrincipal.frmPrincipalInicia(clsError)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frm.Show()
        ' Processes the messages queued by Show (load, layout, paint) before the test reads or
        ' clicks controls.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>La próxima ventana de tipo T que se abra recibe la acción (una vez).</summary>
    Private Shared Sub subAtiende(Of T As Form)(ByVal accion As Action(Of T))
        ' Wraps the typed action so the map can hold actions for different form types. DirectCast
        ' is safe here because the tick only looks up the action by the form's own type.
        _acciones(GetType(T)) = Sub(f) accion(DirectCast(f, T))
    End Sub

    Private Shared Sub _tmrDialogos_Tick(sender As Object, e As EventArgs) Handles _tmrDialogos.Tick
        ' ToList takes a snapshot, because closing a frmError inside the loop changes
        ' Application.OpenForms. Forms that are not yet visible are skipped and picked up on a
        ' later tick. Every visible frmError is closed without any registration.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not frm.Visible Then Continue For
            If TypeOf frm Is frmError Then frm.Close() : Continue For
            Dim accion As Action(Of Form) = Nothing
            If _acciones.TryGetValue(frm.GetType(), accion) Then
                ' Removing the entry before running the action makes it one-shot. If the same
                ' dialog type opens again, it needs a new subAtiende.
                _acciones.Remove(frm.GetType())
                ' fuera del Tick, para que un diálogo que abra la acción también se atienda
                Dim frmDialogo As Form = frm
                ' The lambda captures the local copy. BeginInvoke posts the call, so it runs after
                ' this tick returns.
                frm.BeginInvoke(Sub() accion(frmDialogo))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A property is looked up before a field because controls declared WithEvents in Visual Basic
    ''' are exposed as properties. If neither member exists, GetField returns Nothing and the call
    ''' fails with a NullReferenceException.
    ''' </summary>
    Friend Shared Function objMiembro(ByVal obj As Object, ByVal strNombre As String) As Object
        Const F As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = obj.GetType().GetProperty(strNombre, F)
        If p IsNot Nothing Then Return p.GetValue(obj)
        Return obj.GetType().GetField(strNombre, F).GetValue(obj)
    End Function

    Private Shared Sub subLlama(ByVal obj As Object, ByVal strMetodo As String, ParamArray args() As Object)
        ' Only non-public instance methods are found. An exception thrown inside the method
        ' arrives wrapped in a TargetInvocationException.
        obj.GetType().GetMethod(strMetodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(obj, args)
    End Sub

    Friend Shared Sub subPulsa(ByVal obj As Object, ByVal strControl As String)
        Dim itm As Object = objMiembro(obj, strControl)
        ' Menu and toolbar items go through ToolStripItem; anything else must be a Button or the
        ' cast throws. If the click opens a modal dialog, PerformClick returns only after that
        ' dialog closes, so its action must be registered with subAtiende first.
        If TypeOf itm Is ToolStripItem Then DirectCast(itm, ToolStripItem).PerformClick() Else DirectCast(itm, Button).PerformClick()
        Application.DoEvents()
    End Sub

    Friend Shared Function clsGraficos(ByVal frm As frmPrincipal, ByVal strPagina As String) As clsGrafico()
        ' The page name completes the field name, so "Contadores" reads
        ' _clsVisualizaJaulaGraficoContadores.
        Return DirectCast(objMiembro(frm, "_clsVisualizaJaulaGrafico" & strPagina), clsGrafico())
    End Function

    ' ---- trabajos de visualización ----

    <Fact>
    Public Sub PrimerArranqueSinConfiguracionCreaLosCuatroGraficos()
        ' Passing True starts from the default configuration.
        Dim frm As frmPrincipal = frmArranca(True)
        Try
            For Each strPagina As String In {"Contadores", "Senales"}
                Dim clsPagina As clsGraficoPagina = DirectCast(objMiembro(frm, "_clsVisualizaGraficoPagina" & strPagina), clsGraficoPagina)
                Assert.Equal(2, CInt(clsPagina.proGraficosNumero))
                Assert.All(clsGraficos(frm, strPagina), Sub(g) Assert.Equal(3, CInt(g.proTrazoNumero)))
            Next
            ' In the default configuration, Y axis group 0 of the first counters graph ends at
            ' 100.
            Assert.Equal(100.0!, clsGraficos(frm, "Contadores")(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0))
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub VistaJaula1OcultaLosGraficosDeLaJaula2()
        Dim frm As frmPrincipal = frmArranca(True)
        Try
            ' After the cage-1 view button, graph index 0 stays visible and graph 1 is hidden on
            ' both pages.
            subPulsa(frm, "tsdbVisualizaJaulasJaula1")
            For Each strPagina As String In {"Contadores", "Senales"}
                Assert.True(clsGraficos(frm, strPagina)(0).proVisible)
                Assert.False(clsGraficos(frm, strPagina)(1).proVisible)
            Next
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ContadorComidaApagadoSeOcultaEnAmbosGraficos()
        Dim frm As frmPrincipal = frmArranca(True)
        Try
            ' One sample at noon today, with value 42 in channel 0, is passed through the private
            ' display method in the same way a recording reaches it.
            Dim udtDato As New V15_LibreriaDispositivos.clsAdquisicion.udtDatoBuffer
            udtDato.subReserva(6, 6)
            udtDato.dtmFecha = Now.Date.AddHours(12)
            udtDato.shtValores(0) = 42
            subLlama(frm, "subGrabacionDemaVisualiza", New clsError, udtDato)
            ' The food button turns trace 0 off in every counters graph, while trace 1 stays on.
            subPulsa(frm, "cmdtbVisualizaComida")
            For Each clsG As clsGrafico In clsGraficos(frm, "Contadores")
                Assert.False(clsG.proTrazoVisible(0))
                Assert.True(clsG.proTrazoVisible(1))
            Next
            ' el siguiente repintado (pestaña, cursor) no vuelve a pintar el punto oculto
            Dim clsG0 As clsGrafico = clsGraficos(frm, "Contadores")(0)
            ' DrawToBitmap forces a repaint of the drawing surface. Any pixel that exactly matches
            ' trace 0's colour would mean the hidden point was drawn again.
            Dim picSuperficie As Control = DirectCast(objMiembro(clsG0, "_imgSuperficieGrafico"), Control)
            Using bmp As New Bitmap(picSuperficie.Width, picSuperficie.Height)
                picSuperficie.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                Dim intPuntos As Integer = 0
                For x As Integer = 0 To bmp.Width - 1
                    For y As Integer = 0 To bmp.Height - 1
                        If bmp.GetPixel(x, y).ToArgb() = clsG0.proTrazoColor(0).ToArgb() Then intPuntos += 1
                    Next
                Next
                Assert.Equal(0, intPuntos)
            End Using
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PropiedadesDeVisualizacionSobrevivenALaSalidaYAlSiguienteArranque()
        Dim frm As frmPrincipal = frmArranca(True)
        Try
            ' The properties dialog is modal, so its answer is registered before the menu click.
            ' It sets 3 units, a maximum of 250, an orange light for cage 2, and then accepts.
            subAtiende(Of frmVisualizaPropiedades)(
                Sub(f)
                    f.proContadoresNumeroUnidades = 3
                    f.proContadoresContadorMaximo = 250
                    f.proLuzColor(frmPrincipal.enuJaula.gJaula2) = Color.Orange
                    subPulsa(f, "bAceptar")
                End Sub)
            subPulsa(frm, "mnuViPropiedades")
            ' la salida guarda la configuración (blnSalirAplicacion termina con End)
            subLlama(frm, "subVisualizaFinaliza")
        Finally
            frm.Dispose()
        End Try
        ' Passing False keeps the configuration written on exit, so this second start reads it.
        frm = frmArranca(False)
        Try
            Dim clsContadores As clsGrafico = clsGraficos(frm, "Contadores")(0)
            ' The maximum of 250 becomes the end of the Y axis, replacing the default 100.
            Assert.Equal(250.0!, clsContadores.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0))
            Assert.Equal(3, CInt(clsContadores.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0)))
            ' The orange light of cage 2 is trace 1 of the second signals graph.
            Assert.Equal(Color.Orange.ToArgb(), clsGraficos(frm, "Senales")(1).proTrazoColor(1).ToArgb())
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ListadoDeValoresListaUnPuntoDibujado()
        Dim frm As frmPrincipal = frmArranca(True)
        ' The cells are collected inside the dialog action and checked only after the main form is
        ' disposed.
        Dim strCeldas As New List(Of String)
        Try
            ' una muestra como la dibuja la reproducción de una grabación
            Dim udtDato As New V15_LibreriaDispositivos.clsAdquisicion.udtDatoBuffer
            udtDato.subReserva(6, 6)
            udtDato.dtmFecha = Now.Date.AddHours(12)
            udtDato.shtValores(0) = 42
            subLlama(frm, "subGrabacionDemaVisualiza", New clsError, udtDato)

            ' The actions are chained. bAbre opens the listing modally from within the first
            ' action, and because that action was posted by BeginInvoke, the timer keeps ticking
            ' and serves the listing with the second action.
            subAtiende(Of frmPaginaGrupoDatos)(
                Sub(f)
                    DirectCast(objMiembro(objMiembro(f, "cntGrafico"), "bAbre"), Button).PerformClick()
                    f.Close()
                End Sub)
            subAtiende(Of frmGraficoListadoDatos)(
                Sub(f)
                    ' Row 1 is read across every column up to MaxCol.
                    Dim axLibro As AxTTF160.AxF1Book = DirectCast(objMiembro(f, "AxF1Book1"), AxTTF160.AxF1Book)
                    For intColumna As Integer = 1 To axLibro.MaxCol
                        strCeldas.Add(axLibro.TextRC(1, intColumna))
                    Next
                    f.Close()
                End Sub)
            subPulsa(frm, "mnuViValores")
        Finally
            frm.Dispose()
        End Try
        Assert.Contains("42", strCeldas)
    End Sub

    <Fact>
    Public Sub ImprimirTrasLaVistaPreliminarLlegaALaImpresoraPDF()
        Dim frm As frmPrincipal = frmArranca(True)
        Dim intAntes As Integer
        Try
            ' The preview opens modally from Accept, so its closing action is registered inside
            ' the first action before the button is pressed.
            subAtiende(Of frmPaginaGrupoImpresion)(
                Sub(f)
                    f.proPaginaSeleccionada = 1
                    subAtiende(Of PrintPreviewDialog)(Sub(p) p.Close())
                    subPulsa(f, "cmdAceptar")
                End Sub)
            subPulsa(frm, "mnuArcPresentacionPreliminar")
            ' The baseline is taken after the preview, so a job sent by the preview alone would
            ' not make the test pass.
            intAntes = intTrabajosPDF()
            subAtiende(Of frmPaginaGrupoImpresion)(
                Sub(f)
                    f.proPaginaSeleccionada = 1
                    subPulsa(f, "cmdAceptar")
                End Sub)
            subPulsa(frm, "mnuArcImprimir")
        Finally
            frm.Dispose()
        End Try
        ' Spooling is asynchronous, so the job count is polled up to 100 times at 200 ms
        ' intervals, about 20 seconds in total.
        For intEspera As Integer = 1 To 100
            If intTrabajosPDF() > intAntes Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.True(intTrabajosPDF() > intAntes)
    End Sub

    ''' <summary>Trabajos de la impresora PDF (stubs/impresora.sh) en curso o terminados.</summary>
    Private Shared Function intTrabajosPDF() As Integer
        ' The CUPS lpstat tool lists the jobs of the PDF queue, with -W all including completed
        ' ones. Each job is one output line, so empty lines are not counted.
        Dim psi As New Diagnostics.ProcessStartInfo("lpstat", "-W all -o PDF") With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            Dim strSalida As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strSalida.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function

End Class
