' Hosts one simulation page inside an MDI parent, wiring a fixed circuit of five generators, four
' synapse controls, one register and one axon. The constructor resets and titles every control and
' can then load a saved file. A timer then drives the simulation: each tick steps every control
' with a shared clock, passing generator outputs into the synapses and the summed synapse outputs
' into the register and the axon. A start/freeze/stop state machine switches the timer and locks
' or unlocks editing. Change events mark the page as unsaved and move controls when their view
' mode changes. The page's toolbar is borrowed into the parent's container while the page is
' active, and printing and copying render the panel and its child controls into one bitmap.
Imports V15_LibClasesVB.clsImagenes
Imports V15_LibClasesVB.frmMensaje
Imports V15_LibClasesVB.modFicheros
Imports V15_LibClasesVB.modModuloGeneral
Imports V11_LibNeuronasVB.cntSinapsis


Public Class frmHijoNeuronaPagina

#Region "Constantes"

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijNeuPag"
    ''' <summary>
    ''' Written as the value of Versión under [Datos Generales] when saving. On loading it must
    ''' match exactly, or no control reads its data.
    ''' </summary>
    Private Const CONST_VERSION_FICHERO_DATOS As String = "Simulación Neuronas 1.0"

    ''' <summary>
    ''' Simulated seconds added to _dblTiempoActual per timer tick, so 10000 ticks advance the clock
    ''' by exactly one simulated second, whatever the timer interval is.
    ''' </summary>
    Private Const CONST_GENERADOR_PASO_MUESTRAS_SG As Single = 0.0001! 'Segundos

    ''' <summary>
    ''' Appended to proNombreFichero to build the file path for both saving and loading. Save As
    ''' strips it back off, so proNombreFichero never holds it.
    ''' </summary>
    Public Const CONST_EXTENSION As String = ".SimNeurona"
    Public Const CONST_FILTRO_NUEVO As String = "Archivo de Simulación Neuronas (*.SimNeurona)|*.SimNeurona"

#End Region

#Region "Enumeraciones"
    ''' <summary>
    ''' evtCambio receives the action as a Short and compares it with these default values (gModo =
    ''' 0, gPropiedades = 1). The controls must raise the same numbers.
    ''' </summary>
    Public Enum enuNeuronaTipoAccion

        ''' <summary>
        ''' Only this action makes evtCambio reposition a control. Any other action just marks the
        ''' page as changed.
        ''' </summary>
        gModo
        gPropiedades

    End Enum

    ''' <summary>
    ''' Compared against the Short object type in evtCambio (gGenerador = 0, gAxon = 1, gRegistro =
    ''' 2, gSinapsis = 3). Reordering these members changes which branch a control's event reaches.
    ''' </summary>
    Public Enum enuNeuronaTipoObjeto

        gGenerador

        gAxon
        gRegistro

        gSinapsis

    End Enum

    ''' <summary>
    ''' Current state of the simulation. It starts as gPara, and subSimulacionCambiaEstado is the
    ''' only place that changes it.
    ''' </summary>
    Public Enum enuSimulacionEstados

        gInicia
        gCongela
        gPara

    End Enum

#End Region

#Region "Variables"

    ''' <summary>
    ''' True while the constructor sets properties and reads the file, so change events raised by
    ''' that setup neither mark the page as unsaved nor move controls. It starts True to cover
    ''' events raised during InitializeComponent as well.
    ''' </summary>
    Private _blnProcesoCarga As Boolean = True

    ''' <summary>
    ''' Unsaved-changes flag. evtCambio sets it after loading has finished, subGuardaCambios clears
    ''' it, and Closing asks to save only while it is True.
    ''' </summary>
    Private _blnCambiaPropiedades As Boolean
    ''' <summary>
    ''' Set while the page is closing, so that Enter/Activated stop putting the toolbar back into
    ''' the parent. It returns to False only when the user cancels the close.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False

    Private _enuSimulacionEstado As enuSimulacionEstados
    ''' <summary>
    ''' Simulated time in seconds handed to every control on each tick. Starting from gPara resets
    ''' it to 0, but resuming from gCongela keeps it.
    ''' </summary>
    Private _dblTiempoActual As Double = 0

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Setup errors are not thrown. They are added to the caller's udtError, which the caller must
    ''' check after construction.
    ''' </summary>
    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, _
                   ByVal blnAbrir As Boolean, ByRef udtError As V15_LibClasesVB.clsError)

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Llamadas Invocación Después Constructor
        subInvocacionDespuesConstructor(strNombreFichero, strUbicacion, blnAbrir, udtError)

    End Sub

    ' Sin escalado: Mono escalaba la página (dos veces si se abría antes de cargarse la ventana
    ' principal) y los gráficos de los controles quedaban recortados
    Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
    End Sub

#End Region

#Region "Procesos"

    Private Sub cmdtsbImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdtsbImprimir.Click

        subImprimir()

    End Sub

    Private Sub cmdtsbInicia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdtsbInicia.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gInicia)

    End Sub

    Private Sub cmdtsbCongela_Click(sender As Object, e As EventArgs) Handles cmdtsbCongela.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gCongela)

    End Sub

    Private Sub cmdtsbFinaliza_Click(sender As Object, e As EventArgs) Handles cmdtsbFinaliza.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gPara)

    End Sub

    Private Sub mnuArcCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcCerrar.Click

        Close()

    End Sub

    Private Sub mnuArcGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcGuardar.Click

        subGuardaCambios()

    End Sub

    Private Sub mnuArcGuardarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcGuardarComo.Click

        ' The dialog starts at the page's current folder and name. The extension filter limits the
        ' listed files, but the typed name is checked again below.
        dlgGrabaFormulario.Title = "Guarda Como..."
        dlgGrabaFormulario.Filter = CONST_FILTRO_NUEVO
        dlgGrabaFormulario.InitialDirectory = proUbicacionFichero
        dlgGrabaFormulario.FileName = proNombreFichero

        If dlgGrabaFormulario.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The match is case-insensitive and may fall anywhere in the name. A name without the
            ' extension is neither saved nor reported.
            If dlgGrabaFormulario.FileName.ToUpper.IndexOf(CONST_EXTENSION.ToUpper) <> -1 Then

                proUbicacionFichero = IO.Path.GetDirectoryName(dlgGrabaFormulario.FileName)

                proNombreFichero = IO.Path.GetFileName(dlgGrabaFormulario.FileName)

                ' Removes the extension's length from the end. For example, "Prueba.simneurona"
                ' passes the check above and loses 11 characters, leaving "Prueba".
                proNombreFichero = proNombreFichero.Substring(0, proNombreFichero.Length - CONST_EXTENSION.Length)

                Me.Text = proNombreFichero

                ' The folder and name are updated before saving, so subGuardaCambios writes to the
                ' newly chosen path.
                subGuardaCambios()

            End If

        End If

    End Sub

    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcImprimir.Click

        subImprimir()

    End Sub

    Private Sub mnuSimInicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSimInicio.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gInicia)

    End Sub

    Private Sub mnuSimCongela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSimCongela.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gCongela)

    End Sub

    Private Sub mnuSimFinaliza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSimFinaliza.Click

        subSimulacionCambiaEstado(enuSimulacionEstados.gPara)

    End Sub

    Private Sub mnuHerCopiarImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHerCopiarImagen.Click

        Dim bmpFotografia As Bitmap

        ' Guardamos el tamaño del PicturBox en un Bitmap
        bmpFotografia = New Bitmap(pnlBaseObjetos.Width, pnlBaseObjetos.Height, Imaging.PixelFormat.Format32bppArgb)

        ' Dibuja el contenido del PictureBox sobre el Bitmap
        pnlBaseObjetos.DrawToBitmap(bmpFotografia, New Rectangle(0, 0, pnlBaseObjetos.Width, pnlBaseObjetos.Height))
        ' DrawToBitmap renders only the panel itself here, so the child controls are painted in
        ' afterwards. SetDataObject with True keeps the image on the clipboard after the
        ' application exits.
        subDibujaControles(pnlBaseObjetos, bmpFotografia)

        ' Copia el Bitmap en el Portapapeles
        Clipboard.SetDataObject(bmpFotografia, True)

    End Sub
    ' Mono dibuja un control pero no sus hijos: cada uno se dibuja en su propia imagen (los ejes
    ' de 004 quitan la traslación del Graphics) y ésta en su sitio
    Private Sub subDibujaControles(ByVal ctlPadre As Control, ByVal bmpPadre As Bitmap)
        ' Index 0 of Controls is the top of the z-order, so walking backwards paints the bottom
        ' control first and the top one last, matching overlaps as they appear on screen.
        For i As Integer = ctlPadre.Controls.Count - 1 To 0 Step -1
            Dim ctlHijo As Control = ctlPadre.Controls(i)
            ' Hidden controls are skipped, and so are zero-sized ones, since a Bitmap cannot have
            ' a zero width or height.
            If ctlHijo.Visible And ctlHijo.Width > 0 And ctlHijo.Height > 0 Then
                ' A separate bitmap and Graphics are created for each child and disposed at the
                ' end of the Using block, so a deep tree does not hold them all at once.
                Using bmpHijo As New Bitmap(ctlHijo.Width, ctlHijo.Height), grpPadre As Graphics = Graphics.FromImage(bmpPadre)
                    ctlHijo.DrawToBitmap(bmpHijo, New Rectangle(0, 0, ctlHijo.Width, ctlHijo.Height))
                    ' Grandchildren are painted into the child's image before that image is placed
                    ' on the parent, so nested controls of any depth end up in the final picture.
                    subDibujaControles(ctlHijo, bmpHijo)
                    ' Left and Top are relative to the parent's client area, which is the same
                    ' origin as the parent's bitmap.
                    grpPadre.DrawImage(bmpHijo, ctlHijo.Left, ctlHijo.Top)
                End Using
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order matters: reset the controls, assign icons, numbers and titles, set the defaults,
    ''' and only then read the file, so that saved values override the defaults. Any exception skips
    ''' the remaining steps and is recorded in clsError.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacionFichero As String, _
                                                ByVal blnAbrir As Boolean, ByRef clsError As V15_LibClasesVB.clsError)

        Try

            _blnProcesoCarga = True

            ' 1. GENERADOR 1
            CntGenerador1.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            CntGenerador2.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            CntGenerador3.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            CntGenerador4.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            CntGenerador5.subReiniciaControl(gstrDirectorioInicial & "\Iconos")

            CntRegistro1.subReiniciaControl(gstrDirectorioInicial & "\Iconos")

            cntPESP_1.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            CntPESP_2.subReiniciaControl(gstrDirectorioInicial & "\Iconos")

            cntPISP_1.subReiniciaControl(gstrDirectorioInicial & "\Iconos")
            cntPISP_2.subReiniciaControl(gstrDirectorioInicial & "\Iconos")

            CntAxon1.subReiniciaControl(gstrDirectorioInicial & "\Iconos")

            proNombreFichero = strNombreFichero
            proUbicacionFichero = strUbicacionFichero

            Me.Text = proNombreFichero

            ' IMÁGENES FICHEROS
            mnuArcCerrar.Image = gclsImagenes.proImgIcono16(enuIconos16.gCerrar)
            mnuArcGuardar.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardar)
            mnuArcGuardarComo.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardarComo)
            mnuArcImprimir.Image = gclsImagenes.proImgIcono16(enuIconos16.gImprimir)

            ' IMÁGENES SIMULACIÓN
            mnuSimInicio.Image = gclsImagenes.proImgIcono16(enuIconos16.gInica)
            mnuSimCongela.Image = gclsImagenes.proImgIcono16(enuIconos16.gPausa)
            mnuSimFinaliza.Image = gclsImagenes.proImgIcono16(enuIconos16.gPara)

            ' The toolbar buttons use ImageIndex into this shared list. The menu items fetch
            ' single icons with the same enuIconos16 values, so both stay in step.
            tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            cmdtsbImprimir.ImageIndex = enuIconos16.gImprimir

            cmdtsbInicia.ImageIndex = enuIconos16.gInica
            cmdtsbCongela.ImageIndex = enuIconos16.gPausa
            cmdtsbFinaliza.ImageIndex = enuIconos16.gPara

            ' ASIGNAMOS DATOS DE CADA GENERADOR
            CntGenerador1.proNumeroGenerador = 1
            CntGenerador1.proTitulo = "G->PESP 1"
            CntGenerador2.proNumeroGenerador = 2
            CntGenerador2.proTitulo = "G->PISP 1"
            CntGenerador3.proNumeroGenerador = 3
            CntGenerador3.proTitulo = "G->PESP 2"
            CntGenerador4.proNumeroGenerador = 4
            CntGenerador4.proTitulo = "G->PISP 2"

            CntGenerador5.proNumeroGenerador = 5
            CntGenerador5.proTitulo = "G->SINHIB "
            ' This default is set before the file is read, so a saved page can replace it.
            CntGenerador5.proPulsosNumeroSegundo = 100

            ' ASIGNAMOS DATOS DE CADA SINAPSIS
            cntPESP_1.proNumeroSinapsis = 1 'gPESP
            cntPESP_1.proTitulo = "PESP 1"
            cntPISP_1.proNumeroSinapsis = 2 'gPISP
            cntPISP_1.proTitulo = "PISP 1"
            CntPESP_2.proNumeroSinapsis = 3 'gPESP
            CntPESP_2.proTitulo = "PESP 2"
            cntPISP_2.proNumeroSinapsis = 4 'gPISP
            cntPISP_2.proTitulo = "PISP 2"

            ' The title describes the value the register receives on each tick: the four synapse
            ' outputs relative to zero, summed together.
            CntRegistro1.proTitulo = "PESP1+PESP2+PISP1+PISP2"
            CntRegistro1.proTituloTipoLetra = New System.Drawing.Font("Tahoma", 7, FontStyle.Bold)

            CntAxon1.proNumeroAxon = 1
            CntAxon1.proColorTrazo = Color.Brown

            ' The page always opens stopped, so the first command available is Inicia. The menus
            ' are brought into line by subSimulacionActualizaMenuSimulacion on the first state
            ' change.
            _enuSimulacionEstado = enuSimulacionEstados.gPara

            ' FORMULARIO SIN MODIFICAR
            CntGenerador1.proPropiedadesActivas = True
            CntGenerador2.proPropiedadesActivas = True
            CntGenerador3.proPropiedadesActivas = True
            CntGenerador4.proPropiedadesActivas = True
            CntGenerador5.proPropiedadesActivas = True

            cntPESP_1.proPropiedadesActivas = True
            cntPISP_1.proPropiedadesActivas = True
            CntPESP_2.proPropiedadesActivas = True
            cntPISP_2.proPropiedadesActivas = True

            CntRegistro1.proPropiedadesActivas = True

            CntAxon1.proPropiedadesActivas = True

            ' Loading runs while _blnProcesoCarga is still True, so values read from the file do
            ' not mark the page as unsaved.
            If blnAbrir Then

                subLeeFicheroConfiguracion()

            End If

            _blnProcesoCarga = False

        Catch excepcion As Exception

            clsError.subAnadeMensaje(excepcion)

        End Try

    End Sub

    ''' <summary>
    ''' OpenMode.Output truncates any existing file, so the header is written and the file closed
    ''' before each control adds its own section to the same path. Reversing that order would erase
    ''' the controls' data. Saving clears the unsaved flag.
    ''' </summary>
    Private Sub subGuardaCambios()

        Dim intFichLibre As Integer
        Dim strRutaFichero As String

        ' The path is folder + "\" + name + extension, the same formula subLeeFicheroConfiguracion
        ' uses, so a saved page reopens from the same place.
        strRutaFichero = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION

        If Not IO.Directory.Exists(proUbicacionFichero) Then

            IO.Directory.CreateDirectory(proUbicacionFichero)

        End If

        ' FreeFile gives a file number that is not in use yet, and it must be released with
        ' FileClose before the controls write.
        intFichLibre = FreeFile()
        FileOpen(intFichLibre, strRutaFichero, OpenMode.Output)

        PrintLine(intFichLibre, "[Datos Generales]")
        PrintLine(intFichLibre, "Versión=" & CONST_VERSION_FICHERO_DATOS)
        PrintLine(intFichLibre, "")

        FileClose(intFichLibre)

        CntGenerador1.subGrabaDatosFichero(strRutaFichero)
        CntGenerador2.subGrabaDatosFichero(strRutaFichero)
        CntGenerador3.subGrabaDatosFichero(strRutaFichero)
        CntGenerador4.subGrabaDatosFichero(strRutaFichero)
        CntGenerador5.subGrabaDatosFichero(strRutaFichero)

        CntRegistro1.subGrabaDatosFichero(strRutaFichero)

        cntPESP_1.subGrabaDatosFichero(strRutaFichero)
        CntPESP_2.subGrabaDatosFichero(strRutaFichero)

        cntPISP_1.subGrabaDatosFichero(strRutaFichero)
        cntPISP_2.subGrabaDatosFichero(strRutaFichero)

        CntAxon1.subGrabaDatosFichero(strRutaFichero)

        _blnCambiaPropiedades = False

    End Sub

    ''' <summary>
    ''' The header check gates all loading. A file whose Versión differs is left unread without any
    ''' message, and the controls keep the defaults set in the constructor.
    ''' </summary>
    Private Sub subLeeFicheroConfiguracion()

        Dim udtError As V15_LibClasesVB.clsError

        Dim strSeccion As String
        Dim strRutaFichero As String

        strRutaFichero = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION
        strSeccion = "Datos Generales"
        ' One error collector is shared by every control's read, so all failures are reported
        ' together in a single frmError afterwards.
        udtError = New V15_LibClasesVB.clsError

        ' The header that subGuardaCambios writes is INI-shaped ([Datos Generales] / Versión=...),
        ' which is what lets the INI reader find it here.
        If fntLeeParametroFicheroINI(strSeccion, "Versión", strRutaFichero) = CONST_VERSION_FICHERO_DATOS Then

            CntGenerador1.subLeeDatosFichero(strRutaFichero, udtError)
            CntGenerador2.subLeeDatosFichero(strRutaFichero, udtError)
            CntGenerador3.subLeeDatosFichero(strRutaFichero, udtError)
            CntGenerador4.subLeeDatosFichero(strRutaFichero, udtError)
            CntGenerador5.subLeeDatosFichero(strRutaFichero, udtError)

            cntPESP_1.subLeeDatosFichero(strRutaFichero, udtError)
            CntPESP_2.subLeeDatosFichero(strRutaFichero, udtError)

            cntPISP_1.subLeeDatosFichero(strRutaFichero, udtError)
            cntPISP_2.subLeeDatosFichero(strRutaFichero, udtError)

            CntRegistro1.subLeeDatosFichero(strRutaFichero, udtError)

            CntAxon1.subLeeDatosFichero(strRutaFichero, udtError)

        Else

            ' Versión incorrecta

        End If

        If udtError.proHayErrores Then

            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError("frmHijNeuPag subLeeFicheroConfiguracion:", udtError)

        End If


    End Sub

    ''' <summary>
    ''' Landscape is preset on the default settings before the dialog opens. The user's choices are
    ''' copied back only on OK, and the preview then calls PrintPage to render the page.
    ''' </summary>
    Private Sub subImprimir()

        Try

            dlgOpcionesImpresora.PageSettings = prnImprimirDocumento.DefaultPageSettings
            dlgOpcionesImpresora.PageSettings.Landscape = True

            If dlgOpcionesImpresora.ShowDialog = Windows.Forms.DialogResult.OK Then

                prnImprimirDocumento.DefaultPageSettings = dlgOpcionesImpresora.PageSettings

                dlgVistaPreliminar.Document = prnImprimirDocumento

                dlgVistaPreliminar.ShowDialog()

            End If

        Catch excepcion As Exception

            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError("frmHijNeuPag subImprimir:", excepcion)

        End Try

    End Sub

    ''' <summary>
    ''' The three checks below all test the old state, which changes only at the end. That keeps
    ''' one block running per call, except Finaliza after Congela, which runs the first block (it
    ''' unlocks the properties) and the third. The new state is stored even when no block matched.
    ''' The menu and toolbar offer only commands that lead to a handled transition.
    ''' </summary>
    Private Sub subSimulacionCambiaEstado(ByVal enuSimulacionNuevoEstado As enuSimulacionEstados)

        ' Finaliza desbloquea las propiedades también desde Congela
        If _enuSimulacionEstado = enuSimulacionEstados.gInicia Or (_enuSimulacionEstado = enuSimulacionEstados.gCongela And enuSimulacionNuevoEstado = enuSimulacionEstados.gPara) Then

            ' This branch runs when a running simulation is frozen: only the timer stops, and the
            ' controls stay locked.
            If enuSimulacionNuevoEstado = enuSimulacionEstados.gCongela Then

                tmrSimulacionTemporizador.Enabled = False

            End If

            ' Reached from gInicia or from gCongela. Stopping halts the timer and makes every
            ' control editable again.
            If enuSimulacionNuevoEstado = enuSimulacionEstados.gPara Then

                tmrSimulacionTemporizador.Enabled = False

                ' FORMULARIO SIN MODIFICAR
                CntGenerador1.proPropiedadesActivas = True
                CntGenerador2.proPropiedadesActivas = True
                CntGenerador3.proPropiedadesActivas = True
                CntGenerador4.proPropiedadesActivas = True
                CntGenerador5.proPropiedadesActivas = True

                cntPESP_1.proPropiedadesActivas = True
                cntPISP_1.proPropiedadesActivas = True
                CntPESP_2.proPropiedadesActivas = True
                cntPISP_2.proPropiedadesActivas = True

                CntRegistro1.proPropiedadesActivas = True

                CntAxon1.proPropiedadesActivas = True

            End If

        End If

        ' A fresh start resets the clock and each control before locking it for editing. The timer
        ' is enabled last, so no tick runs against a control that has not been initialised.
        If _enuSimulacionEstado = enuSimulacionEstados.gPara Then

            If enuSimulacionNuevoEstado = enuSimulacionEstados.gInicia Then

                _dblTiempoActual = 0

                'GENERADOR 1
                CntGenerador1.subIniciaSimulacion()
                CntGenerador1.proPropiedadesActivas = False

                'GENERADOR 2
                CntGenerador2.subIniciaSimulacion()
                CntGenerador2.proPropiedadesActivas = False

                'GENERADOR 3
                CntGenerador3.subIniciaSimulacion()
                CntGenerador3.proPropiedadesActivas = False

                'GENERADOR 4
                CntGenerador4.subIniciaSimulacion()
                CntGenerador4.proPropiedadesActivas = False

                'GENERADOR 5
                CntGenerador5.subIniciaSimulacion()
                CntGenerador5.proPropiedadesActivas = False

                cntPESP_1.subIniciaSimulacion()
                cntPESP_1.proPropiedadesActivas = False

                CntPESP_2.subIniciaSimulacion()
                CntPESP_2.proPropiedadesActivas = False

                cntPISP_1.subIniciaSimulacion()
                cntPISP_1.proPropiedadesActivas = False

                cntPISP_2.subIniciaSimulacion()
                cntPISP_2.proPropiedadesActivas = False

                CntRegistro1.subIniciaSimulacion()
                CntRegistro1.proPropiedadesActivas = False

                CntAxon1.subIniciaSimulacion()
                CntAxon1.proPropiedadesActivas = False

                tmrSimulacionTemporizador.Enabled = True

            End If

        End If


        ' Resuming only re-enables the timer. The clock and the control states carry on from where
        ' they were frozen.
        If _enuSimulacionEstado = enuSimulacionEstados.gCongela Then

            If enuSimulacionNuevoEstado = enuSimulacionEstados.gInicia Then

                tmrSimulacionTemporizador.Enabled = True

            End If

            If enuSimulacionNuevoEstado = enuSimulacionEstados.gPara Then

                tmrSimulacionTemporizador.Enabled = False

            End If

        End If

        ' The state is stored after all three checks, so each check above sees the previous state.
        _enuSimulacionEstado = enuSimulacionNuevoEstado

        ' The menu and toolbar are refreshed on every call, and they are what limits the next
        ' command the user can pick.
        subSimulacionActualizaMenuSimulacion()

    End Sub

    Private Sub frmHijoNeuronaPagina_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim strMensaje As String
        Dim frmMensaje As V15_LibClasesVB.frmMensaje
        Dim enuResultAccion As DialogResult

        ' Without gblnSalidaAplicacion the prompt offers only Yes and No, so a plain close cannot
        ' be cancelled from here. When the flag is True, Cancel is offered as well.
        If modDeclaracionesPlataforma.gblnSalidaAplicacion Then

            strMensaje = "¿Desea guardar la Simulación: " & proNombreFichero & " ?"

            frmMensaje = New V15_LibClasesVB.frmMensaje("Atención", strMensaje, enuTiposMensajes.gSiNoCancelar)

        Else

            strMensaje = "¿Desea guardar la Simulación: " & proNombreFichero & " ?"

            frmMensaje = New V15_LibClasesVB.frmMensaje("Atención", strMensaje, enuTiposMensajes.gSiNo)

        End If

        ' The flag is set before the prompt, so the activation events raised while the dialog is
        ' open do not put the toolbar back into the parent.
        _blnCierraVentana = True

        ' The prompt only appears when there are unsaved changes. Otherwise the page closes
        ' straight away and the toolbar is removed.
        If _blnCambiaPropiedades Then

            enuResultAccion = frmMensaje.ShowDialog()

            Select Case enuResultAccion

                Case DialogResult.Yes

                    subGuardaCambios()

                Case DialogResult.No

                    'Do nothing

                Case DialogResult.Cancel

                    ' Cancelling keeps the page open and clears the closing flag, so the toolbar
                    ' goes back to its normal behaviour.
                    e.Cancel = True
                    _blnCierraVentana = False

            End Select

        End If

        If _blnCierraVentana Then

            ' The toolbar is disposed through the parent's collection. The lookup guards against
            ' the case where the toolbar was never added or has already been removed.
            If Not CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then

                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Dispose()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves this page's toolbar into the parent's ContentPanel the first time, and on later
    ''' activations only makes it visible again.
    ''' </summary>
    Private Sub frmHijoNeuronaPagina_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated

        If Not _blnCierraVentana Then

            If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then

                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
                ' The toolbar is placed to the right of the panel's first control: if Controls(0)
                ' is 200 pixels wide, the toolbar sits at (200, 0).
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Location = New Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(0).Width, 0)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = True

            Else

                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' The toolbar is hidden, not removed, so the next activation takes the Else branch in the
    ''' Enter handler and simply shows it.
    ''' </summary>
    Private Sub frmHijoNeuronaPagina_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate

        If Not CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then

            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = False

        End If

    End Sub

    Private Sub prnImprimirDocumento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prnImprimirDocumento.PrintPage

        Dim intHeightDoc As Integer
        Dim intWidthDoc As Integer

        Dim intMarginLeftDoc As Integer
        Dim intMarginRightDoc As Integer

        Dim bmpFotografia As Bitmap

        ' PaperSize always reports portrait dimensions, so in landscape its width and height are
        ' swapped. For example, with an 827 × 1169 paper and 100 margins, this gives a width of
        ' 969 and a height of 627.
        If e.PageSettings.Landscape Then

            intMarginLeftDoc = e.PageSettings.Margins.Left
            intMarginRightDoc = e.PageSettings.Margins.Right

            intWidthDoc = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right
            intHeightDoc = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top

        Else

            intMarginLeftDoc = e.PageSettings.Margins.Left
            intMarginRightDoc = e.PageSettings.Margins.Right

            intWidthDoc = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right
            intHeightDoc = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top

        End If

        ' Guardamos el tamaño del PicturBox en un Bitmap
        bmpFotografia = New Bitmap(pnlBaseObjetos.Width, pnlBaseObjetos.Height, Imaging.PixelFormat.Format32bppArgb)

        ' Dibuja el contenido del PictureBox sobre el Bitmap
        pnlBaseObjetos.DrawToBitmap(bmpFotografia, New Rectangle(0, 0, pnlBaseObjetos.Width, pnlBaseObjetos.Height))
        ' The panel is captured with the same recursive child drawing used for the clipboard copy,
        ' then drawn at the top-left margin without any scaling.
        subDibujaControles(pnlBaseObjetos, bmpFotografia)

        e.Graphics.DrawImage(bmpFotografia, New PointF(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top))

    End Sub

    ''' <summary>
    ''' The order within a tick matters. Generators advance first so their proSalidaValor is
    ''' current, then the synapses read it, and then the register and the axon read the synapses.
    ''' Every control receives the same time, and the clock advances only at the end.
    ''' </summary>
    Private Sub tmrControlSimulacion_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSimulacionTemporizador.Tick

        CntGenerador1.subProximoDato(_dblTiempoActual)

        CntGenerador2.subProximoDato(_dblTiempoActual)

        CntGenerador3.subProximoDato(_dblTiempoActual)

        CntGenerador4.subProximoDato(_dblTiempoActual)

        CntGenerador5.subProximoDato(_dblTiempoActual)

        cntPESP_1.subProximoDato(_dblTiempoActual, CntGenerador1.proSalidaValor)
        cntPISP_1.subProximoDato(_dblTiempoActual, CntGenerador2.proSalidaValor)
        CntPESP_2.subProximoDato(_dblTiempoActual, CntGenerador3.proSalidaValor)
        cntPISP_2.subProximoDato(_dblTiempoActual, CntGenerador4.proSalidaValor)

        ' The four relative outputs are added to cntPESP_1's zero value. For example, outputs of
        ' 2, −1, 3 and −1 with a zero value of 10 give the register 13.
        CntRegistro1.subProximoDato(_dblTiempoActual, cntPESP_1.proSalidaValorRespectoCero + cntPISP_1.proSalidaValorRespectoCero + CntPESP_2.proSalidaValorRespectoCero + cntPISP_2.proSalidaValorRespectoCero + cntPESP_1.proValorCero)

        ' The axon receives the same sum as the register plus generator 5's output, as a second
        ' input.
        CntAxon1.subProximoDato(_dblTiempoActual, cntPESP_1.proSalidaValorRespectoCero + cntPISP_1.proSalidaValorRespectoCero + CntPESP_2.proSalidaValorRespectoCero + cntPISP_2.proSalidaValorRespectoCero + cntPESP_1.proValorCero, CntGenerador5.proSalidaValor)

        _dblTiempoActual += CONST_GENERADOR_PASO_MUESTRAS_SG

    End Sub

    ''' <summary>
    ''' Handles the change event of all eleven controls. The Short parameters are compared with
    ''' enuNeuronaTipoObjeto and enuNeuronaTipoAccion.
    ''' </summary>
    Private Sub evtCambio(ByVal shtTipoObjeto As Short, ByVal intNumero As Integer, ByVal shtTipoAccion As Short) Handles cntPISP_2.evtCambio, CntGenerador1.evtCambio, CntGenerador2.evtCambio, CntGenerador3.evtCambio, CntGenerador4.evtCambio, CntGenerador5.evtCambio, cntPESP_1.evtCambio, cntPISP_1.evtCambio, CntPESP_2.evtCambio, CntRegistro1.evtCambio, CntAxon1.evtCambio

        'No se analizan los eventos ya que el proceso de inicio los carga a cero
        If _blnProcesoCarga Then

        Else

            ' Every change after loading marks the page as unsaved, including property edits that
            ' do not move anything.
            _blnCambiaPropiedades = True
            ' Sólo el cambio de vista (minimizada) recoloca los controles
            If shtTipoAccion <> enuNeuronaTipoAccion.gModo Then Exit Sub

            ' Positions are fixed pixel coordinates on the panel. Most minimized icons sit 108 to
            ' the right of the full view: PESP 1 moves from (414, 8) to (522, 100), and PISP 1
            ' from (194, 166) to (302, 260).
            Select Case shtTipoObjeto

                Case enuNeuronaTipoObjeto.gAxon

                    If CntAxon1.proModoIconoMinimizado Then

                        CntAxon1.Location = New Point(952, 100)

                    Else

                        CntAxon1.Location = New Point(844, 8)

                    End If

                Case enuNeuronaTipoObjeto.gGenerador

                    ' DESPLAZAMIENTO DINÁMICO nooooooooooooooo

                Case enuNeuronaTipoObjeto.gRegistro

                    ' DESPLAZAMIENTO DINÁMICO nooooooooooooooo

                Case enuNeuronaTipoObjeto.gSinapsis

                    ' intNumero is the proNumeroSinapsis assigned in the constructor. A number
                    ' outside 1 to 4 falls through and nothing is moved.
                    Select Case intNumero

                        Case 1

                            If cntPESP_1.proModoIconoMinimizado Then

                                cntPESP_1.Location = New Point(522, 100)

                            Else

                                cntPESP_1.Location = New Point(414, 8)

                            End If

                        Case 2

                            If cntPISP_1.proModoIconoMinimizado Then

                                cntPISP_1.Location = New Point(302, 260)

                            Else

                                cntPISP_1.Location = New Point(194, 166)

                            End If

                        Case 3

                            If CntPESP_2.proModoIconoMinimizado Then

                                CntPESP_2.Location = New Point(302, 328)

                            Else

                                CntPESP_2.Location = New Point(194, 328)

                            End If

                        Case 4

                            If cntPISP_2.proModoIconoMinimizado Then

                                cntPISP_2.Location = New Point(522, 486)

                            Else

                                cntPISP_2.Location = New Point(414, 486)

                            End If

                    End Select

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Enables only the commands that lead from the current state to a handled transition. For
    ''' example, while stopped only Inicia is enabled, and while frozen the start command is
    ''' relabelled "&amp;Continúa" and Finaliza remains available.
    ''' </summary>
    Public Sub subSimulacionActualizaMenuSimulacion()

        Dim frmMDIPrincipal As frmMDIPrincipal

        frmMDIPrincipal = CType(Me.MdiParent, frmMDIPrincipal)

        Select Case _enuSimulacionEstado

            Case enuSimulacionEstados.gInicia

                mnuSimInicio.Enabled = False
                mnuSimCongela.Enabled = True
                mnuSimFinaliza.Enabled = True

                mnuSimInicio.Text = "&Inicia"

                cmdtsbInicia.Enabled = False
                cmdtsbCongela.Enabled = True
                cmdtsbFinaliza.Enabled = True

            Case enuSimulacionEstados.gPara

                mnuSimInicio.Enabled = True
                mnuSimCongela.Enabled = False
                mnuSimFinaliza.Enabled = False

                mnuSimInicio.Text = "&Inicia"

                cmdtsbInicia.Enabled = True
                cmdtsbCongela.Enabled = False
                cmdtsbFinaliza.Enabled = False

            Case enuSimulacionEstados.gCongela

                mnuSimInicio.Enabled = True
                mnuSimCongela.Enabled = False
                mnuSimFinaliza.Enabled = True

                mnuSimInicio.Text = "&Continúa"

                cmdtsbInicia.Enabled = True
                cmdtsbCongela.Enabled = False
                cmdtsbFinaliza.Enabled = True

        End Select

    End Sub

#End Region

End Class
