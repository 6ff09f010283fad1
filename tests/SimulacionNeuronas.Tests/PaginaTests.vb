Imports System.IO
Imports V11_LibNeuronasVB

''' <summary>
''' La página de simulación de la neurona (frmHijoNeuronaPagina) abierta desde la ventana principal.
''' </summary>
Public Class PaginaTests

    ''' <summary>
    ''' Reads a private member of the page by name and casts it, failing if the type differs.
    ''' </summary>
    Private Shared Function cnt(Of T)(ByVal frmPagina As Form, ByVal strNombre As String) As T
        Return DirectCast(objMiembro(frmPagina, strNombre), T)
    End Function

    Private Shared Function dblTiempo(ByVal frmPagina As Form) As Double
        ' The page's current simulation time, used to tell whether a tick advanced it.
        Return CDbl(objMiembro(frmPagina, "_dblTiempoActual"))
    End Function

    ' Un tick del temporizador de la simulación
    Private Shared Sub subTick(ByVal frmPagina As Form)
        ' The handler is called directly with the page as sender. The test therefore decides
        ' exactly how many steps run, without waiting for real timer intervals.
        subLlama(frmPagina, "tmrControlSimulacion_Tick", frmPagina, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Simulacion_ElRegistroSubeYElAxonDispara()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            ' A new "Simulación Neurona" document named Red1, in a fresh directory.
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDirectorioNuevo())
            ' Sus menús en la ventana principal y su barra en la barra principal
            Assert.Contains(frm.MainMenuStrip.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "&Simulación")
            ' The page's toolbar must be merged into the content panel of the main window's
            ' container.
            Assert.Contains(cnt(Of ToolStrip)(frmPagina, "tsBarraHerramientas"), DirectCast(objMiembro(frm, "tscPrincipal"), ToolStripContainer).ContentPanel.Controls.Cast(Of Control)())

            ' Con los valores por defecto las sinapsis excitadoras e inhibidoras se anulan (-80 mV):
            ' se inhiben (casilla "I") los generadores de las inhibidoras
            cnt(Of cntGenerador)(frmPagina, "CntGenerador2").proPulsosInhibeSalida = True
            cnt(Of cntGenerador)(frmPagina, "CntGenerador4").proPulsosInhibeSalida = True
            ' Starting the simulation; the ticks below then advance it by hand.
            subPulsa(frmPagina, "mnuSimInicio")
            Dim registro As cntRegistro = cnt(Of cntRegistro)(frmPagina, "CntRegistro1")
            Dim axon As cntAxon = cnt(Of cntAxon)(frmPagina, "CntAxon1")
            Dim dblMaximo As Double = Double.MinValue
            Dim intDisparos As Integer = 0
            ' With 3000 steps, a rise of the recorded potential above -74 mV shows the excitatory
            ' input winning once the inhibitory generators are silenced. Each tick where the axon
            ' output equals 1 counts as a spike.
            For i As Integer = 1 To 3000
                subTick(frmPagina)
                dblMaximo = Math.Max(dblMaximo, registro.proSalidaValor)
                If axon.proSalidaValor = 1 Then intDisparos += 1
            Next
            Assert.True(dblMaximo > -74, "potencial máximo " & dblMaximo)
            Assert.True(intDisparos > 0)
            ' lstErrores collects the errors reported by the program. An empty list means no error
            ' was raised during the run.
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Simulacion_CongelaContinuaYFinaliza()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDirectorioNuevo())
            ' The simulation timer is only checked through its Enabled flag; the ticks themselves
            ' are driven by subTick.
            Dim tmr As Timer = cnt(Of Timer)(frmPagina, "tmrSimulacionTemporizador")
            Dim generador As cntGenerador = cnt(Of cntGenerador)(frmPagina, "CntGenerador1")

            subPulsa(frmPagina, "mnuSimInicio")
            Assert.True(tmr.Enabled)
            ' Generator properties are locked while the simulation runs.
            Assert.False(generador.proPropiedadesActivas)
            For i As Integer = 1 To 100 : subTick(frmPagina) : Next

            subPulsa(frmPagina, "cmdtsbCongela")
            Assert.False(tmr.Enabled)
            Dim dblCongelado As Double = dblTiempo(frmPagina)
            ' Pumping messages for about 100 ms while frozen would let a running timer move the
            ' time. Equality shows nothing advanced it.
            For i As Integer = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(5) : Next
            Assert.Equal(dblCongelado, dblTiempo(frmPagina))
            ' While frozen, the start command is relabelled as continue, and finalize stays
            ' available.
            Assert.Equal("&Continúa", cnt(Of ToolStripMenuItem)(frmPagina, "mnuSimInicio").Text)
            Assert.True(cnt(Of ToolStripMenuItem)(frmPagina, "mnuSimFinaliza").Enabled)
            Assert.True(cnt(Of ToolStripButton)(frmPagina, "cmdtsbFinaliza").Enabled)

            ' Continúa sigue desde el tiempo congelado
            subPulsa(frmPagina, "mnuSimInicio")
            Assert.True(tmr.Enabled)
            subTick(frmPagina)
            ' A single tick after continuing must go past the frozen time, which shows the time
            ' was not reset to zero.
            Assert.True(dblTiempo(frmPagina) > dblCongelado)

            ' Finalize stops the timer, unlocks the properties of the generator and the axon, and
            ' restores the start and finalize buttons to their initial state.
            subPulsa(frmPagina, "mnuSimFinaliza")
            Assert.False(tmr.Enabled)
            Assert.True(generador.proPropiedadesActivas)
            Assert.True(cnt(Of cntAxon)(frmPagina, "CntAxon1").proPropiedadesActivas)
            Assert.True(cnt(Of ToolStripButton)(frmPagina, "cmdtsbInicia").Enabled)
            Assert.False(cnt(Of ToolStripButton)(frmPagina, "cmdtsbFinaliza").Enabled)

            ' Finaliza tras Congela también desbloquea las propiedades
            subPulsa(frmPagina, "mnuSimInicio")
            ' The same unlocking must also happen when finalizing from the frozen state, not only
            ' from the running one.
            subPulsa(frmPagina, "cmdtsbCongela")
            subPulsa(frmPagina, "mnuSimFinaliza")
            Assert.True(generador.proPropiedadesActivas)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub GuardarComo_LaPaginaAbiertaTieneLosMismosParametros()
        ' The same directory is used both for the new document and for reopening the saved copy.
        Dim strDir As String = strDirectorioNuevo()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDir)
            cnt(Of cntGenerador)(frmPagina, "CntGenerador1").proPulsosNumeroSegundo = 300
            cnt(Of cntSinapsis)(frmPagina, "cntPISP_1").proConstanteMembranaBajada = 200
            cnt(Of cntAxon)(frmPagina, "CntAxon1").proGeneralUmbralEntrada = -72.5
            ' Vista minimizada de un generador (la página queda con cambios)
            cnt(Of cntGenerador)(frmPagina, "CntGenerador2").proModoIconoMinimizado = True

            ' The page's save dialog is prepared to answer with Red2.SimNeurona before Save As
            ' opens it.
            subAtiendeFichero(cnt(Of FileDialog)(frmPagina, "dlgGrabaFormulario"), Path.Combine(strDir, "Red2.SimNeurona"))
            subPulsa(frmPagina, "mnuArcGuardarComo")
            ' After saving, the title is the file name without its extension.
            Assert.Equal("Red2", frmPagina.Text)
            Assert.True(File.Exists(Path.Combine(strDir, "Red2.SimNeurona")))
            ' Guardada: se cierra sin preguntar
            subPulsa(frmPagina, "mnuArcCerrar")
            ' Closing leaves no MDI child, so no unsaved-changes prompt held the page open.
            Assert.Empty(frm.MdiChildren)

            ' Each value set before saving must come back from the file: 300, 200, -72.5 and the
            ' minimized icon.
            frmPagina = frmAbre(frm, Path.Combine(strDir, "Red2.SimNeurona"))
            Assert.Equal("Red2", frmPagina.Text)
            Assert.Equal(300, cnt(Of cntGenerador)(frmPagina, "CntGenerador1").proPulsosNumeroSegundo)
            Assert.Equal(200.0, cnt(Of cntSinapsis)(frmPagina, "cntPISP_1").proConstanteMembranaBajada)
            Assert.Equal(-72.5, cnt(Of cntAxon)(frmPagina, "CntAxon1").proGeneralUmbralEntrada)
            Assert.True(cnt(Of cntGenerador)(frmPagina, "CntGenerador2").proModoIconoMinimizado)
            ' El menú Simulación del documento abierto está en su estado inicial
            Assert.True(cnt(Of ToolStripMenuItem)(frmPagina, "mnuSimInicio").Enabled)
            ' A reopened document starts stopped: freeze is disabled and finalize is off.
            Assert.False(cnt(Of ToolStripMenuItem)(frmPagina, "mnuSimCongela").Enabled)
            Assert.False(cnt(Of ToolStripButton)(frmPagina, "cmdtsbFinaliza").Enabled)
            Assert.Empty(lstErrores)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub CopiarImagen_DejaLaPaginaEnElPortapapeles()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDirectorioNuevo())
            ' Clearing first means an image left from an earlier copy cannot satisfy the asserts.
            Clipboard.Clear()
            subPulsa(frmPagina, "mnuHerCopiarImagen")
            Dim pnl As Panel = cnt(Of Panel)(frmPagina, "pnlBaseObjetos")
            Dim img As Image = Clipboard.GetImage()
            If img Is Nothing Then
                ' Mono (X11) no devuelve imágenes al propio proceso: se lee la que sirve como dueño
                ' del portapapeles
                Dim clsPortapapeles As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11") _
                    .GetField("Clipboard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                ' Reads the private static Clipboard object of XplatUIX11 and calls its GetImage
                ' by reflection.
                img = DirectCast(clsPortapapeles.GetType().GetMethod("GetImage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(clsPortapapeles, Nothing), Image)
            End If
            Dim bmp As Bitmap = Assert.IsType(Of Bitmap)(img)
            ' The copied image must have exactly the size of the objects panel.
            Assert.Equal(pnl.Size, img.Size)
            ' No es de un solo color: los controles de la página están dibujados
            Dim intFondo As Integer = bmp.GetPixel(0, 0).ToArgb
            ' Every ninth pixel is sampled in row-major order: index i*9 maps to x = i*9 Mod width
            ' and y = i*9 \ width. For example, with a width of 100, i = 12 gives pixel 108, at
            ' (8, 1). The range length of width*height\9 keeps i*9 inside the image. The test
            ' passes if any sampled pixel differs from the top-left one.
            Assert.True(Enumerable.Range(0, bmp.Width * bmp.Height \ 9).Any(Function(i) bmp.GetPixel(i * 9 Mod bmp.Width, i * 9 \ bmp.Width).ToArgb <> intFondo))
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Imprimir_VistaPreliminarConLaPaginaEnLosMargenes()
        ' Mono's private fields of the print dialogs are reached with these flags.
        Const B As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDirectorioNuevo())
            Dim dlgPagina As PageSetupDialog = cnt(Of PageSetupDialog)(frmPagina, "dlgOpcionesImpresora")
            Dim dlgVista As PrintPreviewDialog = cnt(Of PrintPreviewDialog)(frmPagina, "dlgVistaPreliminar")
            ' Margins takes left, right, top and bottom, so the printable area starts 50 units
            ' from the left and 150 from the top.
            cnt(Of Printing.PrintDocument)(frmPagina, "prnImprimirDocumento").DefaultPageSettings.Margins = New Printing.Margins(50, 100, 150, 100)
            Dim imgPagina As Bitmap = Nothing
            ' Propiedades de la página: Aceptar; vista preliminar: se guarda la primera página y se cierra
            subAtiendeEn(Function(f) f Is GetType(CommonDialog).GetField("form", B).GetValue(dlgPagina),
                         Sub(f) DirectCast(GetType(PageSetupDialog).GetField("button_ok", B).GetValue(dlgPagina), Button).PerformClick())
            ' La vista se atiende cuando ya tiene sus páginas generadas
            Dim fntPaginas = Function(f As Form) DirectCast(GetType(PrintPreviewControl).GetField("page_infos", B).GetValue(DirectCast(f, PrintPreviewDialog).PrintPreviewControl), Printing.PreviewPageInfo())
            ' The preview is served only once page_infos is filled. The first page is copied into
            ' a new Bitmap before closing, so the test keeps its own image.
            subAtiendeEn(Function(f) TypeOf f Is PrintPreviewDialog AndAlso fntPaginas(f) IsNot Nothing,
                Sub(f)
                    imgPagina = New Bitmap(fntPaginas(f)(0).Image)
                    f.Close()
                End Sub)
            ' Print first shows the page setup dialog and then the preview, each answered by one
            ' of the actions above.
            subPulsa(frmPagina, "mnuArcImprimir")
            Assert.Empty(lstErrores)
            Assert.NotNull(imgPagina)
            ' Apaisada: la imagen del panel empieza en (izquierdo, superior) = (50, 150)
            Dim clrPanel As Color = imgPagina.GetPixel(60, 160)
            ' The point (60, 160) lies 10 units inside the corner (50, 150) and must not be white.
            ' The points 10 units above the top margin and 10 units left of the left margin must
            ' be white.
            Assert.NotEqual(Color.White.ToArgb, clrPanel.ToArgb)
            Assert.Equal(Color.White.ToArgb, imgPagina.GetPixel(60, 140).ToArgb)
            Assert.Equal(Color.White.ToArgb, imgPagina.GetPixel(40, 160).ToArgb)
        Finally
            subCierra(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Salida_CanceladaEnLaPreguntaDeGuardarNoCierraNada()
        Dim frm As frmMDIPrincipal = frmArranca()
        Try
            Dim frmPagina As Form = frmNuevo(frm, "Simulación Neurona", "Red1", strDirectorioNuevo())
            ' Minimizing the axon icon leaves the page with changes, so exiting asks whether to
            ' save.
            cnt(Of cntAxon)(frmPagina, "CntAxon1").proModoIconoMinimizado = True
            subContesta(DialogResult.OK)        ' ¿Deseas salir de la aplicación?
            subContesta(DialogResult.Cancel)    ' ¿Desea guardar la Simulación?
            ' OK answers the exit question and Cancel the save question. The cancel must abort the
            ' whole exit.
            subPulsa(frm, "mnuArcSalir")
            ' The same page remains the only child window, and the global exit flag stays False.
            Assert.Same(frmPagina, Assert.Single(frm.MdiChildren))
            Assert.False(modDeclaracionesPlataforma.gblnSalidaAplicacion)
        Finally
            subCierra(frm)
        End Try
    End Sub

End Class
