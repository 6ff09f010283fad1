' Sets up the MDI main window once it is built and manages its child documents.
' subInvocacionDespuesConstructor assigns icons from the shared gclsImagenes set and reads the INI
' configuration. It then creates _clsAdquisicion and turns the two license code characters into
' device and mode flags. It shows or hides the acquisition menus and toolbar to match, and finally
' opens the auto-open file and any command-line file. subNuevoDocumento and subAbreDocumento
' create the child form that fits the document type; both first ask blnEncuentraFicheroBase
' whether the name is already open. Errors collect in a clsError and are shown through frmError,
' and blnSalirAplicacion saves the configuration only after every child has closed.
Option Explicit On
Option Strict On

Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsError
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB.frmMensaje


Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    '''   Método que permite ajustar la funcionalidad de la aplicación
    ''' </summary>
    ''' <param name="clsError">Error de la invocación de la librería</param>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError)
        '''''''''''''''''
        ' Iconos Menús
        mnuArcNuevo.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gNuevo)
        ' Each menu item gets its image by indexing gclsImagenes.proImgIcono16 with a
        ' clsImagenes.enuIconos16 value; the toolbar below reuses the same enum values as
        ' ImageIndex.
        mnuArcAbrir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAbrir)
        mnuArcSalir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSalir)
        mnuAdqDispositivoTest.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gTest)
        mnuAdqInicia.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gIniciaMotor)
        mnuAdqGraba.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGrabaMotor)
        mnuAdqNavAtrasX.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAtrasX)
        mnuAdqNavAtras.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAtras)
        mnuAdqNavDelanteX.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gIniciaX)
        mnuAdqNavDelante.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gInica)
        mnuAdqPara.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gParaMotor)
        mnuAdqPropiedades.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPropiedadesMotor)
        mnuAdqGrabaciones.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGrabaciones)
        mnuHerMotorAnalisis.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGrafico)
        mnuHerMotorAccess.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAccess)
        mnuVenTituloHorizontal.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gVertical)
        mnuVenTituloVertical.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gHorizontal)
        mnuAyuBorrarLicencia.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCancelar)
        '''''''''''''''''
        ' Barra Herramientas
        tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
        ' The toolbar buttons use ImageIndex, not Image, so they rely on
        ' tsBarraHerramientas.ImageList having just been set to proListaImagenes16 and on each
        ' enuIconos16 value being a position in that list.
        cmdtbSalida.ImageIndex = clsImagenes.enuIconos16.gSalir
        cmdtbNuevo.ImageIndex = clsImagenes.enuIconos16.gNuevo
        cmdtbAbrir.ImageIndex = clsImagenes.enuIconos16.gAbrir
        cmdtbAdqPropiedades.ImageIndex = clsImagenes.enuIconos16.gPropiedadesMotor
        cmdtbAdqInicia.ImageIndex = clsImagenes.enuIconos16.gIniciaMotor
        cmdtbAdqGraba.ImageIndex = clsImagenes.enuIconos16.gGrabaMotor
        cmdtbAdqNavAtrasX.ImageIndex = clsImagenes.enuIconos16.gAtrasX
        cmdtbAdqNavAtras.ImageIndex = clsImagenes.enuIconos16.gAtras
        cmdtbAdqNavDelante.ImageIndex = clsImagenes.enuIconos16.gIniciaX
        cmdtbAdqNavDelanteX.ImageIndex = clsImagenes.enuIconos16.gInica
        cmdtbAdqPara.ImageIndex = clsImagenes.enuIconos16.gParaMotor
        '''''''''''''''''
        ' Barra Estado
        ssBarraEstado.ImageList = gclsImagenes.proListaImagenes16
        '''''''''''''''''
        ' Texto Ventana
        Me.Text = "Simulación Neurona"
        ' Utilizamos todo el escritorio
        Me.WindowState = FormWindowState.Maximized
        '''''''''''''''
        ' Programa
        mnuAyuAcercaDe.Text = "Acerca &de Simulación Neurona..."

        ' Declaración de Variables Locales
        Dim i As Int16
        Dim strCodigoDispositivos, strCodigoAdquisicion As String
        Dim clsErrorLocal As frmError
        Dim strLineaComandos As String

        '''''''''''''''''''''''''''
        ' Iniciar acceso a las Licencias
        strCodigoDispositivos = gstrLicenciaAtributos.Substring(0, 1)
        ' The license attribute string is read by position: character 0 holds the device code and
        ' character 1 the acquisition mode code. Substring throws if gstrLicenciaAtributos has
        ' fewer than two characters.
        strCodigoAdquisicion = gstrLicenciaAtributos.Substring(1, 1)

        ' Leer configuación de la aplicación
        subLeeConfiguracion(clsError)
        ' A configuration read failure is shown here at once, and its messages are then cleared so
        ' the same ByRef clsError only carries later errors back to the caller. The log level
        ' falls back to gNinguno, which is the value the acquisition object is then built with.
        If clsError.proHayErrores Then
            clsErrorLocal = New frmError()
            clsErrorLocal.enuMuestraError(CONST_ERR_4, clsError)
            ' Ya mostrados: el arranque (modPrincipal.Main) muestra sólo los que sigan
            clsError.subBorraMensajesError()
            _enuConfiguracionNivelLog = enuNivelLog.gNinguno
        End If

        ''''''''
        ' Instanciación de la clase de Adquisición
        _clsAdquisicion = New V15_LibreriaDispositivos.clsAdquisicion(gstrDirectorioDatos, gstrDirectorioInicial + "\GrabacionesBuffer", gstrDirectorioInicial + "\Log", gstrDirectorioInicial + "\Plantillas", 8, 1, _enuConfiguracionNivelLog, clsError, gclsImagenes)

        tmrAdquisicionDemandaTemporizadorActividad.Interval = 1000      ' 1 segundo
        ' The tasks timer gets a 1 ms interval but stays disabled here; only the auto-start timer
        ' is enabled by this method, at its end.
        tmrAdquisicionDemandaActivaTareas.Interval = 1
        tmrAdquisicionDemandaActivaTareas.Enabled = False
        ' The filter uses the OpenFileDialog format of alternating description|pattern pairs;
        ' subAbreDocumentoNormal passes it unchanged to dlgAbrirFichero.Filter, and the .gpd pair
        ' is appended only when acquisition is available.
        gstrLicArchivosDisponibles = "Archivo de Texto (*.txt)|*.txt| "
        gstrLicArchivosDisponibles += "Archivo VTS (*.vts)|*.vts|"
        gstrLicArchivosDisponibles += "Archivo Excel 97 (*.xls)|*.xls|"
        gstrLicArchivosDisponibles += "Archivo Simulación Neurona (*.SimNeurona)|*.SimNeurona"

        ' Aspectos Relaciones con las Licencias del clsAdquisición
        mnuAyuBorrarLicencia.Enabled = False
        ' Every device license starts off and is switched on only by a matching code below. An
        ' unknown first character, or "A", "B" or "D", leaves all three devices disabled.
        _clsAdquisicion.proLicActivoDispositivoSerie = False
        _clsAdquisicion.proLicActivoDispositivoUSBDRV = False
        _clsAdquisicion.proLicActivoDispositivoGrabacion = False

        ' The comparison is case sensitive, so "a" and "A" are different codes. For example "c"
        ' enables the serial and recording devices but not USBDRV, "e" enables USBDRV and
        ' recording, and "X" enables all three.
        Select Case strCodigoDispositivos
            Case "X"
                _clsAdquisicion.proLicActivoDispositivoSerie = True
                _clsAdquisicion.proLicActivoDispositivoUSBDRV = True
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            Case "A"
                ' Vacio
            Case "B"
                ' Vacio
            Case "C"
                _clsAdquisicion.proLicActivoDispositivoSerie = True
            Case "D"
                ' Vacio
            Case "E"
                _clsAdquisicion.proLicActivoDispositivoUSBDRV = True
            Case "a"
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            Case "b"
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            Case "c"
                _clsAdquisicion.proLicActivoDispositivoSerie = True
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            Case "d"
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
            Case "e"
                _clsAdquisicion.proLicActivoDispositivoUSBDRV = True
                _clsAdquisicion.proLicActivoDispositivoGrabacion = True
        End Select


        ' Both modes and the global availability flag are reset before the mode code is checked,
        ' so a mode stays off unless the Select below turns it on.
        _clsAdquisicion.proLicActivoModoInstantaneo = False
        _clsAdquisicion.proLicActivoModoDemanda = False
        gblnLicenciaAdquisicionDisponible = False
        If gblnLicenciaAdquisicionDisponible Then
            ' Mode code "X" enables both modes, "A" only the on-demand mode and "B" only the
            ' instantaneous mode. Each of these also sets gblnLicenciaAdquisicionDisponible; any
            ' other character leaves everything off.
            Select Case strCodigoAdquisicion
                Case "X"
                    _clsAdquisicion.proLicActivoModoInstantaneo = True
                    _clsAdquisicion.proLicActivoModoDemanda = True
                    gblnLicenciaAdquisicionDisponible = True
                Case "A"
                    _clsAdquisicion.proLicActivoModoDemanda = True
                    gblnLicenciaAdquisicionDisponible = True
                Case "B"
                    _clsAdquisicion.proLicActivoModoInstantaneo = True
                    gblnLicenciaAdquisicionDisponible = True
            End Select
        End If

        ' When acquisition is available, one device object is created and registered with
        ' _clsAdquisicion for each licensed device, and the acquisition menu, toolbar buttons and
        ' separators are shown. Otherwise they are hidden along with the acquisition status-bar
        ' labels. Those labels are only ever hidden here, so in the available case they keep their
        ' designer visibility.
        If gblnLicenciaAdquisicionDisponible Then
            gstrLicArchivosDisponibles += "|Archivo Gráficos Adquisición (*.gpd)|*.gpd;*.GPD"
            ' Devices are registered in the order recording, serial, USBDRV. Each device
            ' constructor receives the acquisition object, and registration errors accumulate in
            ' clsError.
            If _clsAdquisicion.proLicActivoDispositivoGrabacion Then _clsAdquisicion.subDispositivoAnade(clsError, New V15_LibreriaDispositivos.clsDispositivoGrabacion(_clsAdquisicion))
            If _clsAdquisicion.proLicActivoDispositivoSerie Then _clsAdquisicion.subDispositivoAnade(clsError, New V15_LibreriaDispositivos.clsDispositivoSerie(_clsAdquisicion))
            If _clsAdquisicion.proLicActivoDispositivoUSBDRV Then _clsAdquisicion.subDispositivoAnade(clsError, New V15_LibreriaDispositivos.clsDispositivoUSBDRV(_clsAdquisicion))
            mnuAdquisicion.Visible = True
            cmdtbAdqGraba.Visible = True
            cmdtbAdqInicia.Visible = True
            cmdtbAdqNavAtras.Visible = True
            cmdtbAdqNavAtrasX.Visible = True
            cmdtbAdqNavDelante.Visible = True
            cmdtbAdqNavDelanteX.Visible = True
            cmdtbAdqPara.Visible = True
            cmdtbAdqPropiedades.Visible = True
            cmdtbGuion2.Visible = True
            cmdtbGuion3.Visible = True
            mnuHerMotorAccess.Visible = True
            mnuHerMotorAnalisis.Visible = True
            mnuHerramientas.Visible = True
        Else
            mnuAdquisicion.Visible = False
            cmdtbAdqGraba.Visible = False
            cmdtbAdqInicia.Visible = False
            cmdtbAdqNavAtras.Visible = False
            cmdtbAdqNavAtrasX.Visible = False
            cmdtbAdqNavDelante.Visible = False
            cmdtbAdqNavDelanteX.Visible = False
            cmdtbAdqPara.Visible = False
            cmdtbAdqPropiedades.Visible = False
            cmdtbGuion2.Visible = False
            cmdtbGuion3.Visible = False
            mnuHerMotorAccess.Visible = False
            mnuHerMotorAnalisis.Visible = False
            tsslAdquisicionModo.Visible = False
            tsslAdquisicionDispositivo.Visible = False
            tsslAdquisicionEstado.Visible = False
            tsslAdquisicionInstantaneoMuestrasMaximas.Visible = False
            tsslAdquisicionInstantaneoMuestrasReales.Visible = False
            tsslAdquisicionDemamandaProximoDato.Visible = False
        End If

        '''''''''''
        ' Ajusta Menús
        ' Eleccion de Modo
        mnuAdqModoInstantaneo.Visible = _clsAdquisicion.proLicActivoModoInstantaneo
        ' The mode and device menu entries follow the license properties directly, whether or not
        ' the parent mnuAdquisicion menu is visible.
        mnuAdqModoDemanda.Visible = _clsAdquisicion.proLicActivoModoDemanda
        ' Eleccion de Dispositivo
        mnuAdqDispositivoGrabacion.Visible = _clsAdquisicion.proLicActivoDispositivoGrabacion
        mnuAdqDispositivoSerie.Visible = _clsAdquisicion.proLicActivoDispositivoSerie
        mnuAdqDispositivoUSBDRV.Visible = _clsAdquisicion.proLicActivoDispositivoUSBDRV

        ''''''''''
        ' Configuramos las clases
        _clsAdquisicion.subLeeConfiguracion(clsError)
        ' Los dispositivos sólo existen (se añaden arriba) con la licencia de adquisición
        If gblnLicenciaAdquisicionDisponible Then
            ' Each device is configured only after _clsAdquisicion.subLeeConfiguracion has run,
            ' and only for devices whose license flag is set, which matches the devices registered
            ' above.
            If _clsAdquisicion.proLicActivoDispositivoGrabacion Then subGrabacionConfigura(clsError)
            If _clsAdquisicion.proLicActivoDispositivoUSBDRV Then subUSBDRVConfigura(clsError)
            If _clsAdquisicion.proLicActivoDispositivoSerie Then subSerieConfigura(clsError)
        End If

        ''''''''''''''''''
        ' Acciones a ejecutar si se ha arrancado la aplicación con uno de sus archivos hijos
        If mnuArcAperturaAutomatica.Checked Then
            ' The auto-open path comes from the INI. If that file no longer exists, the path is
            ' cleared and the option unchecked, so subGuardaConfiguracion writes the option back
            ' as disabled when the application exits.
            If System.IO.File.Exists(_strAperturaAutomaticaFichero) Then
                subAbreDocumento(_strAperturaAutomaticaFichero)
            Else
                _strAperturaAutomaticaFichero = ""
                mnuArcAperturaAutomatica.Checked = False
            End If
            ' Maximising applies to every MDI child open at this point, not just the auto-opened
            ' one, and runs even when the file was missing.
            If _blnAperturaAutomaticaMaximiza Then
                ' With no children the range is -1 down to 0, so the loop body does not run.
                For i = CShort(MdiChildren.Length - 1) To 0 Step -1
                    MdiChildren(i).WindowState = FormWindowState.Maximized
                Next i
            End If
        End If
        If gstrLineaComandos <> "" Then
            strLineaComandos = gstrLineaComandos
            ' A command-line value that starts with a double quote (Chr(34)) loses its first and
            ' last characters. For example "ensayo.txt" in quotes becomes ensayo.txt.
            If gstrLineaComandos.Substring(0, 1) = Chr(34) Then
                strLineaComandos = strLineaComandos.Remove(0, 1)
                strLineaComandos = strLineaComandos.Remove(strLineaComandos.Length - 1, 1)
            End If
            ' A name without any backslash is taken as relative to gstrDirectorioInicial:
            ' ensayo.txt becomes gstrDirectorioInicial\ensayo.txt. This also gives
            ' subAbreDocumento the backslash it needs to split folder and name. A file that does
            ' not exist is skipped without a message.
            If strLineaComandos.LastIndexOf("\") = -1 Then
                strLineaComandos = gstrDirectorioInicial + "\" + strLineaComandos
            End If
            If System.IO.File.Exists(strLineaComandos) Then
                subAbreDocumento(strLineaComandos)
            End If
        End If

        '''''''''''
        ' Puesta a posición por defecto el estado del clsAdquisicion
        _clsAdquisicion.proEstado = V15_LibreriaDispositivos.clsAdquisicion.enuEstado.gInicial
        ' The state is set to gInicial right before subAdquisicionAjustaEstado runs, so that
        ' adjustment always starts from the initial state. The auto-start timer is then enabled
        ' only if proAutoInicio is set.
        subAdquisicionAjustaEstado()

        ' Inicia los Temporizadores necesarios para la aplicación
        tmrAdquisicionAutoInicioActiva.Enabled = _clsAdquisicion.proAutoInicio
    End Sub

    Private Sub subLlamaDestructor()
    End Sub

#Region "Operaciones con Fomularios Internos"

    ''' <summary>
    '''   Método que indica si el formulario dado está abierto
    ''' </summary>
    ''' <param name="strNombreFichero">Nombre del fichero a buscar</param>
    ''' <returns>Verdad si el formulario está abierto</returns>
    Private Function blnEncuentraFicheroBase(ByVal strNombreFichero As String) As Boolean
        ' Scans the MDI children and compares, ignoring case through ToUpper, the proNombreFichero
        ' of each frmHijo with the given name; children of other types are skipped. Callers in
        ' this class pass the name with folder and extension removed.
        Dim i As Integer

        For i = 0 To MdiChildren.Length - 1
            If TypeOf MdiChildren(i) Is frmHijo Then
                If CType(MdiChildren(i), frmHijo).proNombreFichero.ToUpper = strNombreFichero.ToUpper Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

#End Region

#Region "Salir"

    ''' <summary>
    '''   Método que indica si la salida de la aplicación puede realizarse
    ''' </summary>
    ''' <returns>Verdad si la salida puede realizarse</returns>
    Private Function blnSalirAplicacion() As Boolean
        Dim i As Int32

        '''''''''''''
        ' Muestra dialogo validación salida
        If (New frmMensaje(CONST_MEN_1, "¿Deseas salir de la aplicación?", frmMensaje.enuTiposMensajes.gAceptarCancelar).ShowDialog = Windows.Forms.DialogResult.Cancel) Then
            Return False
        End If
        ' Exit needs the user's confirmation first. gblnSalidaAplicacion is set before the
        ' children are closed, so it is already true while their close handlers run.
        gblnSalidaAplicacion = True

        ''''''''''''
        ' Cierra todos los clsVentanas
        For i = MdiChildren.Length - 1 To 0 Step -1
            ' Children are closed from the last index down. Each close that succeeds shrinks
            ' MdiChildren, and counting downwards keeps the indices still to visit valid.
            MdiChildren(i).Close()
        Next i
        ' Una ventana que cancela su cierre (pregunta de guardar) detiene la salida
        If MdiChildren.Length > 0 Then
            gblnSalidaAplicacion = False
            Return False
        End If


        ' Acquisition settings are saved only when acquisition is available and the
        ' save-configuration option is checked; the application's own settings are always written.
        ' The End that follows ends the process, so this function returns only False.
        If gblnLicenciaAdquisicionDisponible And mnuArcGuardaConfiguracion.Checked Then
            _clsAdquisicion.subGuardaConfiguracion()
        End If
        subGuardaConfiguracion()
        End
    End Function

#End Region

#Region "Subrutina para Crear Nuevos Documentos"

    ''' <summary>
    '''   Método que permite la creacion de un nuevo documento asociado a un formaulario del área de trabajo
    ''' </summary>
    Private Sub subNuevoDocumento()
        ' Asks frmNuevoDocumento for a type, name and location, then creates the matching child
        ' form unless that name is already open. Every failure or refusal goes into clsErrorLocal
        ' and is shown once at the end with CONST_ERR_1.
        Dim clsErrorLocal As New clsError
        Dim frmHijoTexto As frmHijoTexto
        Dim frmHijoDatos As frmHijoDatos
        Dim frmHijoAdquisicionGraficos As frmHijoAdquisicionGraficos
        Dim frmHijoNeuronaPagina As frmHijoNeuronaPagina
        Dim clsErrorLocalMuestra As frmError

        ' Borramos los mensajes de error vacios
        clsErrorLocal.subBorraMensajesError()

        '''''''''''''''
        ' Seleccionamos el documento que se quiere crear
        If gfrmNuevosDocumentos Is Nothing Then gfrmNuevosDocumentos = New frmNuevoDocumento
        ' The dialog is created once and kept in gfrmNuevosDocumentos, so later calls reuse that
        ' same instance.
        If gfrmNuevosDocumentos.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Hay que crear un nuevo documento
            Select Case gfrmNuevosDocumentos.proTipoDocumento
                Case enuTipoDocumentoPlantilla.gDocumentoTexto
                    ' Child constructors get False as their open-existing flag here, while
                    ' subAbreDocumento passes True for files read from disk.
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        ' Creamos los formularios que se van a trabajar
                        frmHijoTexto = New frmHijoTexto(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion, False, clsErrorLocal)
                        If Not clsErrorLocal.proHayErrores Then
                            frmHijoTexto.MdiParent = Me
                            frmHijoTexto.Show()
                            Me.Refresh()
                        End If
                    Else
                        clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
                    End If
                Case enuTipoDocumentoPlantilla.gDocumentoDatos
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        ' Creamos los formularios que se van a trabajar
                        frmHijoDatos = New frmHijoDatos(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion, 12, False, clsErrorLocal)
                        If Not clsErrorLocal.proHayErrores Then
                            frmHijoDatos.MdiParent = Me
                            frmHijoDatos.Show()
                            Me.Refresh()
                        End If
                    Else
                        clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
                    End If
                Case enuTipoDocumentoPlantilla.gDocumentoAdquisicionGrafico
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        ' Creamos los formularios que se van a trabajar
                        frmHijoAdquisicionGraficos = New frmHijoAdquisicionGraficos(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion, clsErrorLocal, _clsAdquisicion, frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico, 1, frmHijoAdquisicionGraficos.enuDistribucionGraficos.gAnchura)
                        If Not clsErrorLocal.proHayErrores Then
                            ' An acquisition graph is shown only if enuGraficoNuevo returns OK and
                            ' adds no error, and subRefresco then runs on the form after it is
                            ' shown.
                            If frmHijoAdquisicionGraficos.enuGraficoNuevo(clsErrorLocal) = Windows.Forms.DialogResult.OK Then
                                If Not clsErrorLocal.proHayErrores Then
                                    frmHijoAdquisicionGraficos.MdiParent = Me
                                    frmHijoAdquisicionGraficos.Show()
                                    frmHijoAdquisicionGraficos.subRefresco()
                                    Me.Refresh()
                                End If
                            End If
                        End If
                    Else
                        clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
                    End If
                Case enuTipoDocumentoPlantilla.gDocumentoSimulacionNeurona
                    ' Debemos de crear el fichero e inicializar las variables
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        frmHijoNeuronaPagina = New frmHijoNeuronaPagina(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion, False, clsErrorLocal)
                        If Not clsErrorLocal.proHayErrores Then
                            frmHijoNeuronaPagina.MdiParent = Me
                            frmHijoNeuronaPagina.Show()
                            ' subSimulacionActualizaMenuSimulacion is called only after the form
                            ' has become an MDI child and been shown.
                            frmHijoNeuronaPagina.subSimulacionActualizaMenuSimulacion()
                            Me.Refresh()
                        End If
                    Else
                        clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
                    End If
            End Select
        Else
            ' El usuario ha cancelado la creación del objeto
        End If

        ' Errors from creation and "already open" refusals are shown together in one frmError.
        If clsErrorLocal.proHayErrores Then
            clsErrorLocalMuestra = New frmError()
            clsErrorLocalMuestra.enuMuestraError(CONST_ERR_1, clsErrorLocal)
        End If
    End Sub

#End Region

#Region "Subrutina para Abrir Nuevos Documentos"

    ''' <summary>
    '''   Método que muestra un dialogo para la selección del archvo a abrir
    ''' </summary>
    Private Sub subAbreDocumentoNormal()
        ' The dialog starts in the data folder and offers only the types listed in
        ' gstrLicArchivosDisponibles; cancelling opens nothing.
        dlgAbrirFichero.Title = "Abrir un Documento"
        dlgAbrirFichero.Filter = gstrLicArchivosDisponibles
        dlgAbrirFichero.InitialDirectory = gstrDirectorioDatos

        If dlgAbrirFichero.ShowDialog() = Windows.Forms.DialogResult.OK Then
            subAbreDocumento(dlgAbrirFichero.FileName)
        End If
    End Sub

    ''' <summary>
    '''   Método que abre un documento dado su nombre físico
    ''' </summary>
    ''' <param name="strFichero">Fichero que se desea abrir</param>
    Private Sub subAbreDocumento(ByVal strFichero As String)
        Dim clsErrorLocal As New clsError
        ' Las rutas de los diálogos pueden venir con "/": se separan con "\" como en el resto
        strFichero = strFichero.Replace("/", "\")
        Dim frmHijoTexto As frmHijoTexto
        Dim frmHijoDatos As frmHijoDatos
        Dim frmHijoGraficosEstaticos As frmHijoGraficosEstaticos
        Dim frmHijoAdqusicionGraficos As frmHijoAdquisicionGraficos
        Dim frmHijoNeuronaPagina As frmHijoNeuronaPagina

        Dim clsErrorLocalMuestra As frmError

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Analizar lo que nos piden de extensión de fichero
        If strFichero.ToUpper.IndexOf(".TXT".ToUpper) <> -1 Then
            Dim strUbicacion, strNombreFichero As String

            ''''''''''''''''
            ' Preparamos todas las variables necesarias
            strUbicacion = strFichero.Substring(0, strFichero.LastIndexOf("\"))
            ' strFichero must contain a backslash, since LastIndexOf returning -1 would make the
            ' folder Substring throw. The folder is everything before the last backslash, and the
            ' name is what follows it minus the extension: C:\Datos\ensayo.txt gives C:\Datos and
            ' ensayo.
            strNombreFichero = strFichero.Substring(strFichero.LastIndexOf("\") + 1)
            strNombreFichero = strNombreFichero.Substring(0, strNombreFichero.Length - ".TXT".Length)

            If Not blnEncuentraFicheroBase(strNombreFichero) Then
                ' Creamos todos los formularios
                frmHijoTexto = New frmHijoTexto(strNombreFichero, strUbicacion, True, clsErrorLocal)
                If Not clsErrorLocal.proHayErrores Then
                    frmHijoTexto.MdiParent = Me
                    frmHijoTexto.Show()
                    Me.Refresh()
                End If
            Else
                clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If


        If strFichero.ToUpper.IndexOf(".VTS") <> -1 Or strFichero.ToUpper.IndexOf(".XLS") <> -1 Then
            Dim strUbicacion, strNombreFichero, strExtension As String
            Dim intTipoFichero As Integer

            ''''''''''''''''
            ' Preparamos todas las variables necesarias
            strUbicacion = strFichero.Substring(0, strFichero.LastIndexOf("\"))
            ' The extension is taken as the last four characters, upper-cased. .VTS maps to type
            ' 12 and .XLS to 11; if neither ends the path, intTipoFichero keeps its default 0.
            strExtension = strFichero.Substring(strFichero.Length - ".XLS".Length, ".XLS".Length).ToUpper
            Select Case strExtension
                Case ".VTS"
                    intTipoFichero = 12
                Case ".XLS"
                    intTipoFichero = 11
            End Select
            strNombreFichero = strFichero.Substring(strFichero.LastIndexOf("\") + 1)
            ' Both extensions are four characters long, so stripping ".XLS".Length works for .VTS
            ' names too.
            strNombreFichero = strNombreFichero.Substring(0, strNombreFichero.Length - ".XLS".Length)

            If Not blnEncuentraFicheroBase(strNombreFichero) Then
                ' Creamos todos los formularios
                frmHijoDatos = New frmHijoDatos(strNombreFichero, strUbicacion, intTipoFichero, True, clsErrorLocal)
                If Not clsErrorLocal.proHayErrores Then
                    frmHijoDatos.MdiParent = Me
                    frmHijoDatos.Show()
                    Me.Refresh()
                End If
            Else
                clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If

        ' Static graphs are shown only after both the constructor and subLeeDatosGrafico have
        ' finished without error.
        If strFichero.ToUpper.IndexOf(".GRP".ToUpper) <> -1 Then
            Dim strUbicacion, strNombreFichero As String

            ''''''''''''''''''''''''''
            ' Preparamos todas las variables necesarias
            strUbicacion = strFichero.Substring(0, strFichero.LastIndexOf("\"))
            strNombreFichero = strFichero.Substring(strFichero.LastIndexOf("\") + 1)
            strNombreFichero = strNombreFichero.Substring(0, strNombreFichero.Length - ".GRP".Length)

            If Not blnEncuentraFicheroBase(strNombreFichero) Then
                ' Creamos los formularios que se van a trabajar
                frmHijoGraficosEstaticos = New frmHijoGraficosEstaticos(strNombreFichero, strUbicacion, clsErrorLocal, 1, frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
                If Not clsErrorLocal.proHayErrores Then
                    frmHijoGraficosEstaticos.subLeeDatosGrafico(clsErrorLocal)
                    If Not clsErrorLocal.proHayErrores Then
                        frmHijoGraficosEstaticos.MdiParent = Me
                        frmHijoGraficosEstaticos.Show()
                        Me.Refresh()
                    End If
                End If
            Else
                clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If

        ' .GPD files open only when acquisition is available. The form is given _clsAdquisicion
        ' and is disposed if reading its graph data fails.
        If strFichero.ToUpper.IndexOf(".GPD".ToUpper) <> -1 And gblnLicenciaAdquisicionDisponible Then
            Dim strUbicacion, strNombreFichero As String

            If Not gblnLicenciaAdquisicionDisponible Then clsErrorLocal.subAnadeMensaje("Archivo no reconicido")

            ''''''''''''''''''''''''''
            ' Preparamos todas las variables necesarias
            strUbicacion = strFichero.Substring(0, strFichero.LastIndexOf("\"))
            strNombreFichero = strFichero.Substring(strFichero.LastIndexOf("\") + 1)
            strNombreFichero = strNombreFichero.Substring(0, strNombreFichero.Length - ".GPD".Length)

            If Not blnEncuentraFicheroBase(strNombreFichero) Then
                ' Creamos los formularios que se van a trabajar
                frmHijoAdqusicionGraficos = New frmHijoAdquisicionGraficos(strNombreFichero, strUbicacion, clsErrorLocal, _clsAdquisicion, frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico, 1, frmHijoAdquisicionGraficos.enuDistribucionGraficos.gAnchura)
                If Not clsErrorLocal.proHayErrores Then
                    frmHijoAdqusicionGraficos.subLeeDatosGrafico(clsErrorLocal)
                    If Not clsErrorLocal.proHayErrores Then
                        frmHijoAdqusicionGraficos.MdiParent = Me
                        frmHijoAdqusicionGraficos.Show()
                        Me.Refresh()
                    Else
                        frmHijoAdqusicionGraficos.Dispose()
                    End If
                End If
            Else
                clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If


        ' Neuronas
        If strFichero.ToUpper.IndexOf(".SimNeurona".ToUpper) <> -1 Then
            ' Both sides are upper-cased, so any casing of .SimNeurona matches, and the full
            ' extension length is stripped from the name.
            Dim strUbicacion, strNombreFichero As String

            ''''''''''''''''''''''''''
            ' Preparamos todas las variables necesarias
            strUbicacion = strFichero.Substring(0, strFichero.LastIndexOf("\"))
            strNombreFichero = strFichero.Substring(strFichero.LastIndexOf("\") + 1)
            strNombreFichero = strNombreFichero.Substring(0, strNombreFichero.Length - ".SimNeurona".Length)

            If Not blnEncuentraFicheroBase(strNombreFichero) Then
                ' Creamos los formularios que se van a trabajar
                frmHijoNeuronaPagina = New frmHijoNeuronaPagina(strNombreFichero, strUbicacion, True, clsErrorLocal)
                If Not clsErrorLocal.proHayErrores Then
                    frmHijoNeuronaPagina.MdiParent = Me
                    frmHijoNeuronaPagina.Show()
                    frmHijoNeuronaPagina.subSimulacionActualizaMenuSimulacion()
                    Me.Refresh()
                Else
                    ' A page whose constructor reported an error is disposed instead of shown.
                    frmHijoNeuronaPagina.Dispose()
                End If
            Else
                clsErrorLocal.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If

        ' A path that matches no extension adds no error, so nothing opens and no message appears.
        If clsErrorLocal.proHayErrores Then
            clsErrorLocalMuestra = New frmError()
            clsErrorLocalMuestra.enuMuestraError(CONST_ERR_2, clsErrorLocal)
        End If

    End Sub

#End Region

#Region "Configuración"

    ''' <summary>
    '''   Método que lee los parámetros de configuración de la aplicación
    ''' </summary>
    ''' <param name="clsError">Error que pueda sufrir la invocación a la librería</param>
    Public Sub subLeeConfiguracion(ByRef clsError As clsError)
        Dim strNombreFichero As String
        ' Reads from the data folder. A missing file returns at once with no error and leaves
        ' every setting at its current value. A wrong version text is recorded as an error, but
        ' reading still goes on.
        strNombreFichero = gstrDirectorioDatos + "\" + "V1.1-SimulacionNeuronas.ini"
        Try
            If Not System.IO.File.Exists(strNombreFichero) Then Exit Sub
            If fntLeeParametroFicheroINI("General", "versión", strNombreFichero) <> "Versión 1.0" Then
                clsError.subAnadeMensaje("El fichero de definición no es válido")
            End If
            ' Each value is converted with CType, and any value that cannot be converted throws.
            ' The Catch then adds two messages, and settings assigned before the failing line keep
            ' what was read.
            _enuConfiguracionNivelLog = CType(fntLeeParametroFicheroINI("General", "Nivel Log", strNombreFichero), enuNivelLog)

            mnuArcGuardaConfiguracion.Checked = True
            mnuArcGuardaConfiguracion.Checked = CType(fntLeeParametroFicheroINI("General", "Guarda Configuración", strNombreFichero), Boolean)

            ' Apertura Automática
            mnuArcAperturaAutomatica.Checked = True
            mnuArcAperturaAutomatica.Checked = CType(fntLeeParametroFicheroINI("General", "Apertura Automática Activa", strNombreFichero), Boolean)
            ' The auto-open path is stored as read; subInvocacionDespuesConstructor checks that
            ' the file exists before opening it.
            _strAperturaAutomaticaFichero = fntLeeParametroFicheroINI("General", "Apertura Automática Fichero", strNombreFichero)
            _blnAperturaAutomaticaMaximiza = CType(fntLeeParametroFicheroINI("General", "Apertura Automática Maximiza", strNombreFichero), Boolean)

        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
            clsError.subAnadeMensaje("Se colocarán los valores por defecto de configuración")
        End Try
    End Sub

    ''' <summary>
    '''   Método que guarda los parámetros de configuración de la aplicación (los que lee subLeeConfiguracion)
    ''' </summary>
    Public Sub subGuardaConfiguracion()
        Dim strNombreFichero As String
        Dim clsError As New clsError
        Dim clsErrorLocal As frmError

        ' Writes the same keys under General that subLeeConfiguracion reads, using
        ' CONST_CONFIGURACION_NOMBRE_FICHERO and CONST_CONFIGURACION_VERSION. Only the result of
        ' the version write is checked.
        strNombreFichero = gstrDirectorioDatos + "\" + CONST_CONFIGURACION_NOMBRE_FICHERO
        Try
            If Not blnEscribeParametroFicheroINI("General", "versión", strNombreFichero, CONST_CONFIGURACION_VERSION) Then
                clsError.subAnadeMensaje("No se puede escribir el fichero " & strNombreFichero)
            End If
            ' The log level is stored as its integer value, and booleans are stored as
            ' Boolean.ToString, so the CType conversions on reading can turn both back.
            blnEscribeParametroFicheroINI("General", "Nivel Log", strNombreFichero, CInt(_enuConfiguracionNivelLog).ToString)
            blnEscribeParametroFicheroINI("General", "Guarda Configuración", strNombreFichero, mnuArcGuardaConfiguracion.Checked.ToString)
            blnEscribeParametroFicheroINI("General", "Apertura Automática Activa", strNombreFichero, mnuArcAperturaAutomatica.Checked.ToString)
            ' If(…, "") writes an empty value when the auto-open path is Nothing.
            blnEscribeParametroFicheroINI("General", "Apertura Automática Fichero", strNombreFichero, If(_strAperturaAutomaticaFichero, ""))
            blnEscribeParametroFicheroINI("General", "Apertura Automática Maximiza", strNombreFichero, _blnAperturaAutomaticaMaximiza.ToString)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try

        ' There is no caller to return errors to, so write failures and exceptions are shown here
        ' with CONST_ERR_3.
        If clsError.proHayErrores Then
            clsErrorLocal = New frmError()
            clsErrorLocal.enuMuestraError(CONST_ERR_3, clsError)
        End If
    End Sub

#End Region


End Class
