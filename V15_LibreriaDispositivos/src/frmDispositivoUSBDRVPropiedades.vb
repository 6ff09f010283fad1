' Edits the settings of a USB acquisition device in a tabbed dialog: the device identity, the
' instantaneous-mode sampling options and a list of on-demand events. The caller builds it with a
' clsAdquisicion, which supplies icons, license flags and the current mode. The caller then sets
' the pro* properties, shows the form and reads the properties back after OK. Demand events arrive
' as one "~"-separated string through proDemaEventos, are loaded into _udtEventos and drawn as
' child nodes of a tree. Each node's text is a fixed-column record that the Start, Stop and Modify
' menu items rewrite and that cmdAceptar_Click parses back into _udtEventos before serialising the
' string again.
Imports V15_LibreriaDispositivos.clsAdquisicion


Public Class frmDispositivoUSBDRVPropiedades

#Region "FORM - Carga/Descarga - Constructor"
    ''' <summary>
    ''' The descriptor prefixes the titles below so they identify this form: CONST_ERR_1 is used
    ''' when cmdAceptar_Click reports an exception, and CONST_ERR_2 titles the refusal to stop event
    ''' 0.
    ''' </summary>
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDisUSBHIDPro"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Propiedad no válida"
    Private Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Demanda"


    ''' <summary>
    ''' Everything that depends on clsAdquisicion runs after InitializeComponent, because it touches
    ''' the designer-created controls.
    ''' </summary>
    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        subInvocacionDespuesConstructor(clsAdquisicion)

    End Sub


    ''' <summary>
    ''' The adquisicion reference is stored first because the menu icons and the license and mode
    ''' checks below read it from the field.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsAdquisicion As clsAdquisicion)

        _clsAdquisicion = clsAdquisicion

        ' Tab pages 0, 1 and 2 take the general, instantaneous and demand icons from the 32-pixel
        ' list, so the tab order in the designer must match this order.
        tabGeneral.ImageList = clsAdquisicion.proImagenes.proListaImagenes32
        tabGeneral.TabPages(0).ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos32.gModoGeneral
        tabGeneral.TabPages(1).ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos32.gModoInstantaneo
        tabGeneral.TabPages(2).ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos32.gModoDemanda

        ' The tree uses the 16-pixel list, so the folder, start and stop ImageIndex values used on
        ' nodes are indices into it.
        treDemDemanda.ImageList = clsAdquisicion.proImagenes.proListaImagenes16
        mnuIniciar.Image = _clsAdquisicion.proImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gInica)
        mnuParar.Image = _clsAdquisicion.proImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gPara)

        ' Se coloca la informacion
        subGeneralValoresComponentes()

        ' The instantaneous selectors are filled here, before any caller sets the proInst*
        ' properties, which select among these items.
        subInstValoresComponentes()

        ' Monitor
        If _clsAdquisicion.proLicActivoModoDemanda = False Then tabModoDemanda.Dispose()
        ' Tabs for modes the license does not cover are disposed and so leave the dialog. The tab
        ' of the mode that is not current is only disabled below, so it stays visible but can't be
        ' edited.
        If _clsAdquisicion.proLicActivoModoInstantaneo = False Then tabModoInstantaneo.Dispose()

        ' Depende del modo
        If _clsAdquisicion.proModo = enuModo.gInstantaneo Then
            tabModoDemanda.Enabled = False
        Else
            tabModoInstantaneo.Enabled = False
        End If

    End Sub

#End Region

#Region "FORM - General"

    ''' <summary>
    ''' Backing field for proHardware; the hardware variant has no control of its own, only a
    ''' caption label.
    ''' </summary>
    Private _enuHardware As clsDispositivoUSBDRV.enuHardware

    ''' <summary>
    ''' Supplies image lists, license flags and the current mode to the constructor steps.
    ''' </summary>
    Private _clsAdquisicion As clsAdquisicion


    Private Sub subGeneralValoresComponentes()

        ' No se utiliza, por el momento
    End Sub
#End Region

#Region "FORM - Instantaneo"


    ''' <summary>
    ''' Each selector item has a zero-padded text id and a caption, and the getters turn the
    ''' selected id back into a number with CInt; for example, "00050" for "50 M" yields 50.
    ''' </summary>
    Private Sub subInstValoresComponentes()
        cntEscalaTemporal.subAddItem(Format(0, "00"), "Segundos")
        cntEscalaTemporal.subAddItem(Format(1, "00"), "Minutos")
        cntEscalaTemporal.subAddItem(Format(2, "00"), "Horas")
        cntEscalaTemporal.subAddItem(Format(3, "00"), "Días")

        cntMuestras.subAddItem(Format(1, "00000"), "1 M")
        cntMuestras.subAddItem(Format(5, "00000"), "5 M")
        cntMuestras.subAddItem(Format(10, "00000"), "10 M")
        cntMuestras.subAddItem(Format(50, "00000"), "50 M")
        cntMuestras.subAddItem(Format(100, "00000"), "100 M")
        cntMuestras.subAddItem(Format(200, "00000"), "200 M")
        cntMuestras.subAddItem(Format(500, "00000"), "500 M")
        cntMuestras.subAddItem(Format(1000, "00000"), "1000 M")

        ' Base analog channel ids run from 00 to 21 and channel counts from 01 to 16; both
        ' selectors are then fixed with subIdFija(0).
        For k As Int16 = 0 To 21
            cntEntAnaCanalBase.subAddItem(Format(k, "00"), CInt(k))
        Next
        cntEntAnaCanalBase.subIdFija(0)

        For k As Int16 = 1 To 16
            cntNumeroCanalesAnalogicos.subAddItem(Format(k, "00"), CInt(k))
        Next
        cntNumeroCanalesAnalogicos.subIdFija(0)


    End Sub

#End Region

#Region "FORM - Demanda"
    ' Se guarda la configuracion aqui
    Private _strDemaEventos As String

    ' Se pasan los eventos a esta variable
    Private _udtEventos() As clsAdquisicion.udtEventoDemanda

    ''' <summary>
    ''' Builds the fixed-column node text that the parsers below read back from FullPath. For
    ''' example, ID 3, name "CONTINUA", period 1, active and bytes AA 3A 00 give "03 &gt; CONTINUA"
    ''' padded to 20 characters, then "-001-01-AA:3A:0". After the 8-character "Eventos\" prefix,
    ''' the ID sits at 8–9, the name at 13–32, the period at 34–36, the state at 38–39 and the data
    ''' from 41. These offsets hold only while the ID fits in two digits and the period in three.
    ''' </summary>
    Private Function strDemaCreaTextoNodo(
      ByVal shtID As Int16,
      ByVal strNombre As String,
      ByVal shtPeriodo As Int16,
      ByVal blnActivo As Boolean,
      ByVal btyDatosComando() As Byte) As String

        Dim strCadena As String
        Dim shtEvento As Int16


        strCadena = shtID.ToString("00") & " > "
        ' Padding with 20 spaces and cutting to 20 keeps the name column exactly 20 wide; longer
        ' names are truncated.
        strCadena &= (strNombre & Space(20)).Substring(0, 20) & "-"
        strCadena &= shtPeriodo.ToString("000") & "-"
        ' Se comprueba en formato cerrado
        If blnActivo = True Then strCadena &= "01-" Else strCadena &= "00-"

        ' Hex writes no leading zero, so a byte below 16 becomes one digit and the data column
        ' varies in width; the data parser copes by splitting on ":" rather than using fixed
        ' offsets.
        For shtEvento = 0 To btyDatosComando.Length - 1
            strCadena &= Hex(btyDatosComando(shtEvento)).ToString()
            If shtEvento <> btyDatosComando.Length - 1 Then strCadena &= ":"
        Next

        Return strCadena

    End Function

    ''' <summary>
    ''' Reads the two-digit ID that follows the "Eventos\" prefix; cmdAceptar_Click uses it as the
    ''' index into _udtEventos.
    ''' </summary>
    Private Function shtDemaIdEvento(ByVal strPath As String) As Int16
        Return CInt(strPath.Substring(8, 2))
    End Function

    ''' <summary>
    ''' Trim strips the padding added by strDemaCreaTextoNodo, so names also lose any leading or
    ''' trailing spaces of their own on each round trip.
    ''' </summary>
    Private Function strDemaNombreEvento(ByVal strPath As String) As String
        Return strPath.Substring(13, 20).Trim()
    End Function

    ''' <summary>
    ''' Any nonzero state column counts as active, although strDemaCreaTextoNodo only ever writes
    ''' "00" or "01".
    ''' </summary>
    Private Function blnDemaEstadoEvento(ByVal strPath As String) As Boolean
        'Path
        'Eventos\00 > INICIO             -001-01-01:2D:00:00:00
        'Carácter 38-39 Estado

        If CInt(strPath.Substring(38, 2)) = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The three-digit period column is parsed as a number, so "001" yields 1.
    ''' </summary>
    Private Function shtDemaPeriodoEvento(ByVal strPath As String) As Int16

        'Eventos\00 > INICIO             -001-01-01:2D:00:00:00
        '                                    ---          
        Return CInt(strPath.Substring(34, 3))
    End Function

    ''' <summary>
    ''' Each ":"-separated field is parsed as hexadecimal through the "&amp;h" prefix, so "3A"
    ''' becomes 58 and "0" becomes 0; the array gets one element per field.
    ''' </summary>
    Private Function bytDemaDatosEvento(ByVal strPath As String) As Byte()

        Dim strCadena As String
        strCadena = strPath.Substring(41, strPath.Length - 41)

        Dim strVector() As String = strCadena.Split(":")
        Dim bytDevuelta(strVector.Length - 1) As Byte
        Dim shtIndex As Int16


        For shtIndex = 0 To strVector.Length - 1
            bytDevuelta(shtIndex) = CInt("&h" & strVector(shtIndex))
        Next

        Return bytDevuelta

    End Function

    ''' <summary>
    ''' Rebuilds the tree from _strDemaEventos: it splits the string on "~", reserves and loads one
    ''' udtEventoDemanda per record, then adds one child per event under a single "Eventos" root.
    ''' The proDemaEventos setter calls it, so assigning that property discards any unsaved edits in
    ''' the tree.
    ''' </summary>
    Private Sub subDemaColocaEventos()

        Dim shtEvento As Int16

        Dim strPrincipal As String
        Dim strDatos() As String
        Dim nodNodo As System.Windows.Forms.TreeNode


        strPrincipal = _strDemaEventos
        strDatos = strPrincipal.Split("~")
        ReDim _udtEventos(strDatos.Length - 1)

        For shtEvento = 0 To _udtEventos.Length - 1
            ' Each entry gets its array position and 18 through subReserva before subCargaEvento
            ' reads its record text.
            Call _udtEventos(shtEvento).subReserva(shtEvento, 18)
            _udtEventos(shtEvento).subCargaEvento(strDatos(shtEvento))
        Next

        ' Clearing first makes the new root Nodes(0), which every handler relies on.
        treDemDemanda.Nodes.Clear()

        nodNodo = New System.Windows.Forms.TreeNode
        nodNodo.Text = "Eventos"
        nodNodo.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gCarpeta
        nodNodo.SelectedImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gCarpeta
        treDemDemanda.Nodes.Add(nodNodo)

        For shtEvento = 0 To _udtEventos.Length - 1
            ' Muestra (estado)
            nodNodo = New System.Windows.Forms.TreeNode

            nodNodo.Text = strDemaCreaTextoNodo(_udtEventos(shtEvento).shtID, _
                                                _udtEventos(shtEvento).strNombre, _
                                                _udtEventos(shtEvento).shtPeriodo, _
                                                _udtEventos(shtEvento).blnActivo, _
                                                 _udtEventos(shtEvento).btyDatosComando)
            ' The icon mirrors the state, using the start icon for active events and the stop icon
            ' otherwise; the Start and Stop menu items keep icon and text in step.
            If _udtEventos(shtEvento).blnActivo = True Then
                nodNodo.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gInica
                nodNodo.SelectedImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gInica
            Else
                nodNodo.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gPara
                nodNodo.SelectedImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gPara
            End If
            treDemDemanda.Nodes(0).Nodes.Add(nodNodo)

        Next

        ' Sorting is by node text, which begins with the zero-padded ID, so the children appear in
        ' ID order for IDs 00 to 99.
        treDemDemanda.Sorted = True
        treDemDemanda.ShowRootLines = False
        treDemDemanda.Nodes(0).Expand()


    End Sub
    ''' <summary>
    ''' Only the root's FullPath is exactly "Eventos" (7 characters); every event path is longer, so
    ''' this separates event nodes from the root.
    ''' </summary>
    Private Function blnDemaSeleccionValida(ByVal strPath As String) As Boolean

        If strPath.Length = "Eventos".Length Then Return False Else Return True

    End Function

    ''' <summary>
    ''' Rebuilds the demand string from the tree. The text of each child node is parsed back into
    ''' the _udtEventos slot named by its ID, then all slots are serialised with strPasaEventoTexto
    ''' and joined with "~". Only then is _strDemaEventos replaced and DialogResult set to OK, which
    ''' closes a modal dialog; the caller reads proDemaEventos after that.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Dim strMensaje As String
        Dim fltTiempo As Single


        strMensaje = ""

        ' An exception in this block is reported under CONST_ERR_1 through frmError, and the
        ' dialog stays open without saving.
        Try
            fltTiempo = 0

        Catch objError As Exception

            Dim frmError As New V15_LibClasesVB.frmError
            Dim objClsError As New V15_LibClasesVB.clsError

            objClsError.subAnadeMensaje(strMensaje & ":" & objError.Message)
            frmError.enuMuestraError(CONST_ERR_1, objClsError)
            Exit Sub
        End Try

        Dim shtEvento As Int16
        ' Only the children of the root are visited; the root itself carries no event.
        For Each nodIMA As System.Windows.Forms.TreeNode In treDemDemanda.Nodes(0).Nodes
            ' RECUPERA EVENTOS
            '--------------------------------------------------------------------------------
            ' Tareas
            '---------------------------------------------------------------------------------
            Dim strPath As String = nodIMA.FullPath
            '---------------------------------------------------------------------------------
            ' Path
            'Eventos\03 > CONTINUA           -001-AA-3A:00:02:00:01:00:00
            '            Carácter  0-  7 Indicador del tipo de genérico
            '            Carácter  8-  9 Identificador del evento
            '            Carácter 13- 32 Nombre del evento
            '            Carácter 38- 39 Estado de la tarea
            '            Carácter 34- 36 Periodo asíncrono
            '            Carácter 41-xx  Datos comando del evento 
            '---------------------------------------------------------------------------------
            ' Carga si es del tipo

            _udtEventos(shtDemaIdEvento(strPath)).shtID = shtDemaIdEvento(strPath)
            ' The ID in the node text selects the array slot, so each node's ID must lie between 0
            ' and _udtEventos.Length - 1; a slot with no matching node keeps the values it was
            ' loaded with.
            _udtEventos(shtDemaIdEvento(strPath)).strNombre = strDemaNombreEvento(strPath)
            _udtEventos(shtDemaIdEvento(strPath)).shtPeriodo = shtDemaPeriodoEvento(strPath)
            _udtEventos(shtDemaIdEvento(strPath)).blnActivo = blnDemaEstadoEvento(strPath)
            _udtEventos(shtDemaIdEvento(strPath)).btyDatosComando = bytDemaDatosEvento(strPath)

        Next

        ' MONTA LA SALIDA
        Dim strDatos As String = ""
        ' Slots are written in array order, not tree order, and joined by "~" with no trailing
        ' separator, which is the same shape subDemaColocaEventos splits.
        For shtEvento = 0 To _udtEventos.Length - 1
            strDatos &= _udtEventos(shtEvento).strPasaEventoTexto
            If shtEvento <> _udtEventos.Length - 1 Then strDatos &= "~"
        Next

        ' Se graba
        _strDemaEventos = strDatos

        ' Se sale
        Me.DialogResult = DialogResult.OK

    End Sub

    ' Menú
    Private Sub mnuIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIniciar.Click

        ' Re-renders the selected event with state "01" and the start icon, keeping its ID, name,
        ' period and data from the current text; the change lives only in the tree until Aceptar.
        Dim strPath As String = treDemDemanda.SelectedNode.FullPath

        If Not blnDemaSeleccionValida(strPath) Then Exit Sub


        treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strPath),
                                                               strDemaNombreEvento(strPath),
                                                               shtDemaPeriodoEvento(strPath),
                                                               True,
                                                               bytDemaDatosEvento(strPath))
        treDemDemanda.SelectedNode.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gInica
        treDemDemanda.SelectedNode.SelectedImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gInica

        ' Swapping which item is enabled prevents starting an already active event a second time.
        mnuIniciar.Enabled = False
        mnuParar.Enabled = True

    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim strPath As String = treDemDemanda.SelectedNode.FullPath

        If Not blnDemaSeleccionValida(strPath) Then Exit Sub
        ' Event 0 can never be stopped; the user is told so and the node is left unchanged.
        If shtDemaIdEvento(strPath) = 0 Then
            Dim frmMensaje As New V15_LibClasesVB.frmMensaje(CONST_ERR_2, "La primera tarea es para el próximo dato y no se puede parar", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            frmMensaje.ShowDialog(Me)
            Exit Sub
        End If


        treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strPath),
                                                               strDemaNombreEvento(strPath),
                                                               shtDemaPeriodoEvento(strPath),
                                                               False,
                                                               bytDemaDatosEvento(strPath))
        treDemDemanda.SelectedNode.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gPara
        treDemDemanda.SelectedNode.SelectedImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gPara


        mnuIniciar.Enabled = True
        mnuParar.Enabled = False

    End Sub

    ''' <summary>
    ''' Opens frmDemaPropiedadesEventos seeded with the node's ID, name, period and data bytes
    ''' through its default indexed property. On OK the node text is rebuilt with the dialog's name
    ''' and period, the original ID and state, and exactly as many bytes as the node held before, so
    ''' the data length can't change here. The dialog is disposed whether or not OK was chosen.
    ''' </summary>
    Private Sub mnuModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModificar.Click

        Dim strPath As String = treDemDemanda.SelectedNode.FullPath

        If Not blnDemaSeleccionValida(strPath) Then Exit Sub

        Dim objProEvento As New frmDemaPropiedadesEventos()
        Dim shtItem As Int16

        objProEvento.proIdEvento = shtDemaIdEvento(strPath)
        objProEvento.proNombreEvento = strDemaNombreEvento(strPath)
        objProEvento.proPeriodoEvento = shtDemaPeriodoEvento(strPath)
        ' bytDemaDatosEvento re-parses the path on each call, so the loop bound and each element
        ' come from fresh arrays with the same content.
        For shtItem = 0 To bytDemaDatosEvento(strPath).Length - 1
            objProEvento(shtItem) = bytDemaDatosEvento(strPath)(shtItem)
        Next
        If objProEvento.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim bytDatos(bytDemaDatosEvento(strPath).Length - 1) As Byte

            For shtItem = 0 To bytDemaDatosEvento(strPath).Length - 1
                bytDatos(shtItem) = objProEvento(shtItem)
            Next

            treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strPath),
                                                                    objProEvento.proNombreEvento,
                                                                    objProEvento.proPeriodoEvento,
                                                                    blnDemaEstadoEvento(strPath),
                                                                    bytDatos)
        End If
        objProEvento.Dispose()


    End Sub

    ''' <summary>
    ''' Attaches the context menu only to event nodes and enables just the action that changes the
    ''' current state: Start is off for active events and Stop is off for stopped ones.
    ''' </summary>
    Private Sub treDemanda_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treDemDemanda.AfterSelect
        Dim strPath As String = treDemDemanda.SelectedNode.FullPath

        If Not blnDemaSeleccionValida(strPath) Then
            treDemDemanda.ContextMenuStrip = Nothing
        Else
            treDemDemanda.ContextMenuStrip = mnuArbol

            If blnDemaEstadoEvento(strPath) = True Then
                mnuIniciar.Enabled = False
                mnuParar.Enabled = True
            Else
                mnuIniciar.Enabled = True
                mnuParar.Enabled = False
            End If

        End If

    End Sub

#End Region


#Region "PROPIEDADES"

    ''' <summary>
    ''' The two checkboxes are kept opposite. Setting the other box raises its handler, which sets
    ''' this box to the value it already has, so no further CheckedChanged follows and the pair
    ''' settles. Frame 01 follows the parallel A/D box and frame 02 follows the simulation box.
    ''' </summary>
    Private Sub chkInstSimulacionEntradasIO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInstSimulacionEntradasIO.CheckedChanged
        chkInstParaleloEntradasAD.Checked = Not chkInstSimulacionEntradasIO.Checked
        fraMArco01.Enabled = chkInstParaleloEntradasAD.Checked
        fraMarco02.Enabled = chkInstSimulacionEntradasIO.Checked
    End Sub


    Private Sub chkInstParaleloEntradasAD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInstParaleloEntradasAD.CheckedChanged
        chkInstSimulacionEntradasIO.Checked = Not chkInstParaleloEntradasAD.Checked
        fraMArco01.Enabled = chkInstParaleloEntradasAD.Checked
        fraMarco02.Enabled = chkInstSimulacionEntradasIO.Checked
    End Sub

    ''' <summary>
    ''' Edits VID, PID, instance and hardware in a child dialog seeded with the current values. They
    ''' are copied back only on OK and through the setters, so proHardware's effects on the frames
    ''' run again.
    ''' </summary>
    Private Sub cmdGeneralDispositivoUSB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGeneralDispositivoUSB.Click

        Dim objFor As New frmDispositivoUSBDRVCambiaDispositivo

        objFor.proMatchVID = proMatchVID
        objFor.proMatchPID = proMatchPID
        objFor.proInstancia = proInstancia
        objFor.proHardware = proHardware
        If objFor.ShowDialog = Windows.Forms.DialogResult.OK Then
            proMatchVID = objFor.proMatchVID
            proMatchPID = objFor.proMatchPID
            proInstancia = objFor.proInstancia
            proHardware = objFor.proHardware
        End If
        objFor.Dispose()

    End Sub

    ''' <summary>
    ''' VID and PID are kept only as label text, so the getter returns whatever was last shown.
    ''' </summary>
    Public Property proMatchVID() As String
        Get
            Return lblDispositivoUSBVID.Text
        End Get
        Set(ByVal Value As String)
            lblDispositivoUSBVID.Text = Value
        End Set
    End Property

    Public Property proMatchPID() As String
        Get
            Return lblDispositivoUSBPID.Text
        End Get
        Set(ByVal Value As String)
            lblDispositivoUSBPID.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The instance is stored as label text, and the getter converts it with CInt, so the label
    ''' must hold a number; the setter always writes one.
    ''' </summary>
    Public Property proInstancia() As Integer
        Get
            Return CInt(lblDispositivoUSBInstancia.Text)
        End Get
        Set(ByVal Value As Integer)
            lblDispositivoUSBInstancia.Text = CStr(Value)
        End Set
    End Property


    ''' <summary>
    ''' The setter also updates the hardware label and the frames. For gBasico, checking the
    ''' parallel A/D box first runs the checkbox handlers, which uncheck simulation and enable frame
    ''' 01. Only after that are both frames disabled, so the order of these lines decides the final
    ''' state. Any other value only updates the field.
    ''' </summary>
    Public Property proHardware() As clsDispositivoUSBDRV.enuHardware

        Get
            Return _enuHardware
        End Get
        Set(ByVal Value As clsDispositivoUSBDRV.enuHardware)

            _enuHardware = Value

            Select Case _enuHardware
                Case clsDispositivoUSBDRV.enuHardware.gCompleto
                    lblDispositivoUSBHardware.Text = "[0] Completo"
                    fraMArco01.Enabled = True
                    fraMarco02.Enabled = True
                Case clsDispositivoUSBDRV.enuHardware.gBasico
                    lblDispositivoUSBHardware.Text = "[1] Básico"
                    chkInstParaleloEntradasAD.Checked = True
                    fraMArco01.Enabled = False
                    fraMarco02.Enabled = False
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Each case keeps the general tab on and switches the demand and instantaneous tabs on or off.
    ''' gSinLimitacion changes nothing and leaves what the constructor set.
    ''' </summary>
    Public WriteOnly Property proPropiedadesPermisos() As clsDispositivo.enuPropiedadesPermisos

        Set(ByVal Value As clsDispositivo.enuPropiedadesPermisos)
            Select Case Value
                Case clsDispositivo.enuPropiedadesPermisos.gDemanda
                    tabGeneral.Enabled = True
                    tabModoDemanda.Enabled = True
                    tabModoInstantaneo.Enabled = False

                Case clsDispositivo.enuPropiedadesPermisos.gGenerales
                    tabGeneral.Enabled = True
                    tabModoDemanda.Enabled = False
                    tabModoInstantaneo.Enabled = False

                Case clsDispositivo.enuPropiedadesPermisos.gInstantaneo
                    tabGeneral.Enabled = True
                    tabModoDemanda.Enabled = False
                    tabModoInstantaneo.Enabled = True
                Case clsDispositivo.enuPropiedadesPermisos.gSinLimitacion

            End Select
        End Set

    End Property

    ''' <summary>
    ''' Returns the selected id as the enum value; ids 0 to 3 are listed for seconds, minutes, hours
    ''' and days.
    ''' </summary>
    ReadOnly Property proInstEscalaTemporal() As V15_LibClasesVB.enuEscalaTemporal
        Get
            Return CInt(cntEscalaTemporal.strIdSelecionado())
        End Get
    End Property

    ''' <summary>
    ''' The getter returns the number inside the selected id, from 1 to 1000 for the listed items;
    ''' the setter passes the value straight to subIdFija.
    ''' </summary>
    Property proInstMuestrasMaximas() As Int16
        Get
            Return CInt(cntMuestras.strIdSelecionado())
        End Get
        Set(ByVal Value As Int16)
            cntMuestras.subIdFija(Value)
        End Set
    End Property

    ''' <summary>
    ''' Setting either this property or proInstEntradasAD also flips the other box through the
    ''' checkbox handlers, so the two always read as opposites.
    ''' </summary>
    Property proInstEntradasIO() As Boolean
        Get
            Return chkInstSimulacionEntradasIO.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkInstSimulacionEntradasIO.Checked = Value
        End Set
    End Property

    Property proInstEntradasAD() As Boolean
        Get
            Return chkInstParaleloEntradasAD.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkInstParaleloEntradasAD.Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter yields 0 to 21 from the selected id, and the setter hands the value to subIdFija
    ''' unchanged.
    ''' </summary>
    Property proInstCanalBase() As Int16
        Get
            Return CInt(cntEntAnaCanalBase.strIdSelecionado())
        End Get
        Set(ByVal Value As Int16)
            cntEntAnaCanalBase.subIdFija(Value)
        End Set
    End Property

    ''' <summary>
    ''' The getter yields 1 to 16 from the selected id, and the setter hands the value to subIdFija
    ''' unchanged.
    ''' </summary>
    Property proInstNumeroCanales() As Int16
        Get
            Return CInt(cntNumeroCanalesAnalogicos.strIdSelecionado())
        End Get
        Set(ByVal Value As Int16)
            cntNumeroCanalesAnalogicos.subIdFija(Value)
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the string last stored: the setter's value until cmdAceptar_Click
    ''' replaces it with the edited events.
    ''' </summary>
    Property proDemaEventos() As String
        Get
            Return _strDemaEventos
        End Get
        Set(ByVal Value As String)
            _strDemaEventos = Value
            subDemaColocaEventos()
        End Set
    End Property

#End Region


End Class
