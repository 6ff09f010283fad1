' Edits a serial acquisition device's settings in a tabbed dialog: serial port, hardware variant,
' instantaneous-mode sampling and channel options, and a tree of on-demand events. The constructor
' takes the acquisition object, which supplies the icons, licence flags and current mode, and
' fills every selector before the caller sets the public properties. Setting proDemaEventos parses
' a "~"-separated event string into _udtEventos and draws one tree node per event. The context
' menu edits only node text, so the tree is the working copy. On Accept, each node's text is
' parsed back into _udtEventos, re-serialized into the same string, and the dialog returns OK.
#Region "Importación librerias del proyecto"
Imports V10_LibControlesVB           'Para los formularios de herencia de esta librería
Imports V15_LibClasesC.clsConstantes
#End Region

Public Class frmDispositivoSeriePropiedades
    'Constantes---------------------------------------------------------------------------------------
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDisSerPro"
    ''' <summary>
    ''' Title passed to the error form when the first try block of cmdAceptar_Click fails.
    ''' </summary>
    Private Const CONST_ERR_1 As String = "frmDisSerPro-Propiedad no válida"
    ''' <summary>
    ''' Title of the message shown when a request to stop event 0 is refused.
    ''' </summary>
    Private Const CONST_ERR_2 As String = "frmDisSerPro-Demanda"
    '-------------------------------------------------------------------------------------------------
    Private _strDemaEventos As String
    ''' <summary>
    ''' One entry per "~" piece. Accept writes each node back to the entry whose index equals the
    ''' node's ID, so every ID must lie between 0 and the array length minus one.
    ''' </summary>
    Private _udtEventos() As V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda
    ''' <summary>
    ''' Set once by the constructor and used for image lists, licence flags and the current mode.
    ''' </summary>
    Private _clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion
    '################################################################################################
    'CONSTRUCTOR DEL FORMULARIO_______________________________________________________________________

    Public Sub New(ByRef clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        MyBase.New()
        InitializeComponent()

        ' InitializeComponent must run first, because the setup below reads and fills the
        ' designer's controls.
        subInvocacionDespuesConstructor(clsAdquisicion)

    End Sub
    ''' <summary>
    ''' Sets the icons and fills the selectors, then removes the tabs the licence does not allow and
    ''' disables the tab of the mode that is not active.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        '--------------------------------------------------------------------------------------------
        '_clsAdquisicion
        _clsAdquisicion = clsAdquisicion
        '--------------------------------------------------------------------------------------------
        'Iconos de las pestañas:
        tabGeneral.ImageList = _clsAdquisicion.proImagenes.proListaImagenes32
        ' The tab pages take images 0, 1 and 2 of the 32-pixel list, in tab order.
        tabGeneral.TabPages(0).ImageIndex = 0
        tabGeneral.TabPages(1).ImageIndex = 1
        tabGeneral.TabPages(2).ImageIndex = 2
        'Icono del menú del árbol de eventos:
        treDemDemanda.ImageList = _clsAdquisicion.proImagenes.proListaImagenes16
        ' The start and stop menu items share the 16-pixel icon set used by the event tree.
        mnuIniciar.Image = _clsAdquisicion.proImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gInica)
        mnuParar.Image = _clsAdquisicion.proImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gPara)
        '--------------------------------------------------------------------------------------------
        'COMPONENTES ESPECÍFICOS DEL FORMULARIO:-----------------------------------------------------
        'Valores iniciales de los componentes del modo General-General:
        subGeneralValoresComponentes()
        'Inicialización de los datos del modo Instantáneo:
        subInstValoresComponentes()
        '--------------------------------------------------------------------------------------------
        If Not _clsAdquisicion.proLicActivoModoDemanda Then tabModoDemanda.Dispose()
        If Not _clsAdquisicion.proLicActivoModoInstantaneo Then tabModoInstantaneo.Dispose()
        'Sólo se puede hacer la selección de un tipo de modo de funcionamiento
        If _clsAdquisicion.proModo = V15_LibreriaDispositivos.clsAdquisicion.enuModo.gInstantaneo Then
            tabModoDemanda.Enabled = False
        Else
            tabModoInstantaneo.Enabled = False
        End If
        '--------------------------------------------------------------------------------------------
    End Sub

    '################################################################################################
    'TRATAMIENTO DE LOS DATOS DE TODAS LAS SOLAPAS:____________________________________________________
    '--------------------------------------------------------------------------------------------------
    'SOLAPA PRINCIPAL---------------------------------------------------------------------------------
    Private Sub subGeneralValoresComponentes()
    End Sub

    '--------------------------------------------------------------------------------------------------
    'SOLAPA INSTANTÁNEO-------------------------------------------------------------------------------
    Private Sub subInstValoresComponentes()
        'Control de la "Escala Temporal":
        cntEscalaTemporal.subAddItem("00", "Segundos")
        ' Ids are two-digit strings. proInstEscalaTemporal converts the selected id with CInt, so
        ' "02" becomes 2 for hours.
        cntEscalaTemporal.subAddItem("01", "Minutos ")
        cntEscalaTemporal.subAddItem("02", "Horas   ")
        cntEscalaTemporal.subAddItem("03", "Días    ")
        'Control del "Número de Muestras":
        cntMuestras.subAddItem("00001", "1 M")
        cntMuestras.subAddItem("00005", "5 M")
        cntMuestras.subAddItem("00010", "10 M")
        cntMuestras.subAddItem("00050", "50 M")
        cntMuestras.subAddItem("00100", "100 M")
        cntMuestras.subAddItem("00200", "200 M")
        cntMuestras.subAddItem("00500", "500 M")
        cntMuestras.subAddItem("01000", "1000 M")


        '--------------------------------------------------------------------------------------------
        'Control "Dispositivo Serie Puerto":
        cntDispositivoSeriePuerto.subAddItem("01", "COM1")
        ' Port ids are read back as numbers by proPuerto, so "03" becomes 3.
        cntDispositivoSeriePuerto.subAddItem("02", "COM2")
        cntDispositivoSeriePuerto.subAddItem("03", "COM3")
        cntDispositivoSeriePuerto.subAddItem("04", "COM4")
        '--------------------------------------------------------------------------------------------
        'Control "Dispositivo Hardware":
        cntDidpositivoHard.subAddItem("0", "Completo")
        ' Id 0 is the full hardware variant and id 1 the basic one, as read by proHardware.
        cntDidpositivoHard.subAddItem("1", "Básico")
        'Numero de canales analógicos: 
        For shtA As Int16 = 1 To 22
            ' Offers 1 to 22 channels. The id is zero-padded and the text is not, so 7 is stored
            ' as "07" and shown as "7".
            cntNumeroCanalesAnalogicos.subAddItem(shtA.ToString("00"), shtA.ToString)
        Next
        'Canal base:
        For shtA As Int16 = 0 To 21
            ' Base channels run from 0 to 21, one fewer than the top channel count, starting at
            ' zero.
            cntEntAnaCanalBase.subAddItem(shtA.ToString("00"), "Canal" & shtA.ToString)
        Next
        '--------------------------------------------------------------------------------------------
    End Sub

    '--------------------------------------------------------------------------------------------------
    'SOLAPA DEMANDA-----------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------
    Private Function strDemaCreaTextoNodo(ByVal shtID As Int16, _
                                          ByVal strNombre As String, _
                                          ByVal shtPeriodo As Int16, _
                                          ByVal blnActivo As Boolean, _
                                          ByVal btyDatosComando() As Byte) _
                                          As String
        strDemaCreaTextoNodo = shtID.ToString("00") & " > "
        ' Appending 20 spaces before Substring guarantees exactly 20 characters. Longer names are
        ' cut to their first 20.
        strDemaCreaTextoNodo &= (strNombre & "                    ").Substring(0, 20) & "-"
        ' The columns keep their widths only while IDs stay within 0..99 and periods within
        ' 0..999.
        strDemaCreaTextoNodo &= shtPeriodo.ToString("000") & "-"
        If blnActivo Then strDemaCreaTextoNodo &= "01-" Else strDemaCreaTextoNodo &= "00-"
        For shtA As Int16 = 0 To btyDatosComando.Length - 1
            ' Hex writes uppercase digits with no leading zero, so 5 becomes "5". The pieces are
            ' read back by splitting on ":", so their width does not matter.
            strDemaCreaTextoNodo &= Hex(btyDatosComando(shtA)).ToString
            If shtA <> btyDatosComando.Length - 1 Then strDemaCreaTextoNodo &= ":"
        Next
    End Function
    ''' <summary>
    ''' Each parsing helper takes a node's FullPath, which prefixes the node text with "Eventos" and
    ''' the one-character path separator (8 characters). Every offset is therefore the node-text
    ''' column plus 8: ID at 8, name at 13–32, period at 34–36, state at 38–39, and data from 41.
    ''' </summary>
    Private Function shtDemaIdEvento(ByVal strPath As String) As Int16
        Return CInt((strPath.Substring(8, 2)))
    End Function
    Private Function strDemaNombreEvento(ByVal strPath As String) As String
        Return strPath.Substring(13, 20).Trim
    End Function
    Private Function blnDemaEstadoEvento(ByVal strPath As String) As Boolean
        ' Any nonzero state field counts as active, so "01" gives True and "00" gives False.
        If CInt(strPath.Substring(38, 2)) = 0 Then Return False Else Return True
    End Function
    Private Function shtDemaPeriodoEvento(ByVal strPath As String) As Int16
        Return CInt(strPath.Substring(34, 3))
    End Function
    ''' <summary>
    ''' Splits everything from column 41 on ":" and parses each piece as hex, so "1:AF" gives the
    ''' bytes 1 and 175.
    ''' </summary>
    Private Function bytDemaDatosEvento(ByVal strPath As String) As Byte()
        Dim strPuntos() As String
        Dim strFormat As String
        Dim btyA() As Byte
        Dim shtA As Int16
        '----------------------------------------------------------------------------------------------
        strFormat = strPath.Substring(41, strPath.Length - 41)
        strPuntos = strFormat.Split(":")
        ReDim btyA(strPuntos.Length - 1)
        For shtA = 0 To strPuntos.Length - 1
            ' The "&h" prefix makes CInt read the piece as hexadecimal. The result must fit in a
            ' Byte, from 0 to 255.
            btyA(shtA) = CInt("&h" & strPuntos(shtA))
        Next
        Return btyA
    End Function
    ''' <summary>
    ''' Rebuilds both the event array and the tree from _strDemaEventos. It is called only from the
    ''' proDemaEventos setter.
    ''' </summary>
    Private Sub subDemaColocaEventos()
        Dim strEventos() As String
        Dim shtA As Int16
        '----------------------------------------------------------------------------------------------
        strEventos = _strDemaEventos.Split("~")
        ReDim _udtEventos(strEventos.Length - 1)
        For shtA = 0 To _udtEventos.Length - 1
            ' Each entry is prepared with its position before its piece is loaded.
            Call _udtEventos(shtA).subReserva(shtA, 18)
            Call _udtEventos(shtA).subCargaEvento(strEventos(shtA))
        Next
        'Carga de los eventos en el árbol
        treDemDemanda.Nodes.Clear()
        ' The root text must stay "Eventos". The parsing offsets and blnDemaSeleccionValida depend
        ' on its length.
        Dim objNodo As New TreeNode
        objNodo.Text = "Eventos"
        ' Icon 33 marks the root, 5 an active event and 7 an inactive one. The menu handlers use
        ' the same indices.
        objNodo.ImageIndex = 33
        objNodo.SelectedImageIndex = 33
        treDemDemanda.Nodes.Add(objNodo)
        For shtA = 0 To _udtEventos.Length - 1
            objNodo = New TreeNode
            objNodo.Text = strDemaCreaTextoNodo(_udtEventos(shtA).shtID, _
                                                    _udtEventos(shtA).strNombre, _
                                                    _udtEventos(shtA).shtPeriodo, _
                                                    _udtEventos(shtA).blnActivo, _
                                                    _udtEventos(shtA).btyDatosComando)
            If _udtEventos(shtA).blnActivo Then
                objNodo.ImageIndex = 5
                objNodo.SelectedImageIndex = 5
            Else
                objNodo.ImageIndex = 7
                objNodo.SelectedImageIndex = 7
            End If
            treDemDemanda.Nodes(0).Nodes.Add(objNodo)
        Next
        ' Sorting orders the children by text. Because the text starts with the two-digit ID,
        ' events appear in ID order.
        treDemDemanda.Sorted = True
        treDemDemanda.ShowRootLines = False
        treDemDemanda.Nodes(0).Expand()
    End Sub
    ''' <summary>
    ''' Only the root's path is exactly 7 characters long. Any event path adds the separator and
    ''' node text, so this tells the root apart from the events.
    ''' </summary>
    Private Function blnDemaSeleccionValida(ByVal strPath As String) As Boolean
        If strPath.Length = "Eventos".Length Then Return False Else Return True
    End Function

    '################################################################################################
    'CONTROLES GENÉRICOS DEL FORMULARIO_______________________________________________________________
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Const CONST_PROCEDIMIENTO As String = "cmdAceptar_Click"
        Dim objNodo As TreeNode
        Dim strRuta As String
        Dim sngA As Single
        Dim shtA As Int16
        Dim strTexto As String
        '----------------------------------------------------------------------------------------------
        Try
            ' If this setup block fails, the error form is shown and the event data is left
            ' untouched.
            sngA = 0.0
        Catch ex As Exception
            Dim frmError As New V15_LibClasesVB.frmError
            Dim clsError As New V15_LibClasesVB.clsError
            clsError.subAnadeMensaje(CONST_PROCEDIMIENTO & ":" & ex.Message)
            frmError.enuMuestraError(CONST_ERR_1, clsError)
            Exit Sub
        End Try
        '----------------------------------------------------------------------------------------------
        For Each objNodo In treDemDemanda.Nodes(0).Nodes
            strRuta = objNodo.FullPath
            _udtEventos(shtDemaIdEvento(strRuta)).shtID = shtDemaIdEvento(strRuta)
            _udtEventos(shtDemaIdEvento(strRuta)).strNombre = strDemaNombreEvento(strRuta)
            _udtEventos(shtDemaIdEvento(strRuta)).shtPeriodo = shtDemaPeriodoEvento(strRuta)
            _udtEventos(shtDemaIdEvento(strRuta)).blnActivo = blnDemaEstadoEvento(strRuta)
            _udtEventos(shtDemaIdEvento(strRuta)).btyDatosComando = bytDemaDatosEvento(strRuta)
        Next
        '"Datos" del dispositivo hardware:
        strTexto = ""
        ' Serializes the entries in array order joined by "~", the same separator
        ' subDemaColocaEventos splits on, so the result can be set back through proDemaEventos.
        For shtA = 0 To _udtEventos.Length - 1
            strTexto &= _udtEventos(shtA).strPasaEventoTexto
            If shtA <> _udtEventos.Length - 1 Then strTexto &= "~"
        Next
        _strDemaEventos = strTexto
        '----------------------------------------------------------------------------------------------
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Marks the selected event active by rewriting its text with state True and changing its icon.
    ''' The array is updated only when Accept is pressed.
    ''' </summary>
    Private Sub mnuIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIniciar.Click
        Dim strRuta As String
        '------------------------------------------------------------------------------------------------------------
        strRuta = treDemDemanda.SelectedNode.FullPath
        If Not blnDemaSeleccionValida(strRuta) Then Exit Sub
        'Ha pasado todos los filtros, vemos SELECCION:------------------------------------------------------------------------------
        treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strRuta), _
                                                                     strDemaNombreEvento(strRuta), _
                                                                     shtDemaPeriodoEvento(strRuta), _
                                                                     True, _
                                                                     bytDemaDatosEvento(strRuta))
        treDemDemanda.SelectedNode.ImageIndex = 5
        treDemDemanda.SelectedNode.SelectedImageIndex = 5
        ' The menu items now mirror the new state, matching what AfterSelect would set.
        mnuIniciar.Enabled = False
        mnuParar.Enabled = True
    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim strRuta As String
        Dim frmMensaje As V15_LibClasesVB.frmMensaje
        '------------------------------------------------------------------------------------------------------------
        strRuta = treDemDemanda.SelectedNode.FullPath
        If Not blnDemaSeleccionValida(strRuta) Then Exit Sub
        'Ha pasado todos los filtros, vemos SELECCION:------------------------------------------------------------------------------
        If shtDemaIdEvento(strRuta) = 0 Then
            'En este caso no se puede parar porque es la solicitud de datos
            frmMensaje = New V15_LibClasesVB.frmMensaje(CONST_ERR_2, _
                                                        "La primera tarea es para el próximo dato y no se puede parar", _
                                                        V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            frmMensaje.ShowDialog(Me)
        Else
            treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strRuta), _
                                                                         strDemaNombreEvento(strRuta), _
                                                                         shtDemaPeriodoEvento(strRuta), _
                                                                         False, _
                                                                         bytDemaDatosEvento(strRuta))
            treDemDemanda.SelectedNode.ImageIndex = 7
            treDemDemanda.SelectedNode.SelectedImageIndex = 7
            mnuIniciar.Enabled = True
            mnuParar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the event property dialog loaded with the parsed values. On OK, the node is rewritten
    ''' with the new name, period and bytes, keeping its ID and active state. The byte count stays
    ''' the same because both copy loops run over the node's current data length.
    ''' </summary>
    Private Sub mnuModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModificar.Click
        Dim strRuta As String
        Dim frmDemaEventos As frmDemaPropiedadesEventos
        Dim btyA As Byte()
        Dim shtA As Int16
        '------------------------------------------------------------------------------------------------------------
        strRuta = treDemDemanda.SelectedNode.FullPath
        If Not blnDemaSeleccionValida(strRuta) Then Exit Sub
        'Ha pasado todos los filtros, vemos SELECCION:------------------------------------------------------------------------------
        frmDemaEventos = New frmDemaPropiedadesEventos
        frmDemaEventos.proIdEvento = shtDemaIdEvento(strRuta)
        frmDemaEventos.proNombreEvento = strDemaNombreEvento(strRuta)
        frmDemaEventos.proPeriodoEvento = shtDemaPeriodoEvento(strRuta)
        ' bytDemaDatosEvento parses the path again on each call. strRuta was captured before the
        ' dialog opens, so every call sees the same data.
        For shtA = 0 To bytDemaDatosEvento(strRuta).Length - 1
            frmDemaEventos.proDato(shtA) = bytDemaDatosEvento(strRuta)(shtA)
        Next
        If frmDemaEventos.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReDim btyA(bytDemaDatosEvento(strRuta).Length - 1)
            For shtA = 0 To bytDemaDatosEvento(strRuta).Length - 1
                btyA(shtA) = frmDemaEventos.proDato(shtA)
            Next
            treDemDemanda.SelectedNode.Text = strDemaCreaTextoNodo(shtDemaIdEvento(strRuta), _
                                                                         frmDemaEventos.proNombreEvento, _
                                                                         frmDemaEventos.proPeriodoEvento, _
                                                                         blnDemaEstadoEvento(strRuta), _
                                                                         btyA)
        End If
        ' The dialog is disposed whether the user pressed OK or not.
        frmDemaEventos.Dispose()
    End Sub
    ''' <summary>
    ''' The context menu is attached only while an event node is selected. Start and stop are
    ''' enabled opposite to the event's current state.
    ''' </summary>
    Private Sub treDemanda_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treDemDemanda.AfterSelect
        Dim strRuta As String
        '------------------------------------------------------------------------------------------------------------
        strRuta = treDemDemanda.SelectedNode.FullPath
        If Not blnDemaSeleccionValida(strRuta) Then
            treDemDemanda.ContextMenuStrip = Nothing
            Exit Sub
        End If
        'Ha pasado todos los filtros, vemos SELECCION:------------------------------------------------------------------------------
        treDemDemanda.ContextMenuStrip = mnuArbol
        If blnDemaEstadoEvento(strRuta) Then
            mnuIniciar.Enabled = False
            mnuParar.Enabled = True
        Else
            mnuIniciar.Enabled = True
            mnuParar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The two checkboxes are kept opposite. Changing one makes the other's handler set the first
    ''' to the value it already has, so the chain ends after one round. fraMArco01 follows the
    ''' parallel AD box and fraMarco02 follows the simulation IO box.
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



    '################################################################################################
    'PROPIEDADES PÚBLICAS DEL FORMULARIO______________________________________________________________
    '-----------------------------------------------------------------------
    Public Property proPuerto() As Int32
        Get
            ' Converts the selected id to a number, so "02" becomes 2.
            Return CInt(cntDispositivoSeriePuerto.strIdSelecionado)
        End Get
        Set(ByVal value As Int32)
            cntDispositivoSeriePuerto.subIdFija(value)
        End Set
    End Property
    '-----------------------------------------------------------------------
    Public Property proHardware() As Int32
        Get
            Return CInt(cntDidpositivoHard.strIdSelecionado)
        End Get
        Set(ByVal value As Int32)
            cntDidpositivoHard.subIdFija(value)
        End Set
    End Property
    '-----------------------------------------------------------------------
    Public ReadOnly Property proInstEscalaTemporal() As V15_LibClasesVB.enuEscalaTemporal
        Get
            ' Read-only. The selected id, "00" to "03", is converted to the matching enumeration
            ' value.
            Return CInt(cntEscalaTemporal.strIdSelecionado)
        End Get
    End Property
    '-----------------------------------------------------------------------
    Public Property proInstMuestrasMaximas() As Int16
        Get
            ' Returns the sample count itself, such as 1000 for id "01000".
            Return CInt(cntMuestras.strIdSelecionado)
        End Get
        Set(ByVal value As Int16)
            cntMuestras.subIdFija(value)
        End Set
    End Property

    Public Property proInstEntradasIO() As Boolean
        Get
            ' Because the two checkboxes are kept opposite, proInstEntradasAD always returns the
            ' inverse of this value.
            Return chkInstSimulacionEntradasIO.Checked
        End Get
        Set(ByVal value As Boolean)
            chkInstSimulacionEntradasIO.Checked = value
        End Set
    End Property

    Public Property proInstEntradasAD() As Boolean
        Get
            Return chkInstParaleloEntradasAD.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Any exception raised while changing the checkbox, including from the handler chain
            ' it triggers, is ignored.
            Try
                chkInstParaleloEntradasAD.Checked = value
            Catch

            End Try
        End Set
    End Property

    Public Property proInstCanalBase() As Int16
        Get
            ' Returns the zero-based base channel, so "05" becomes 5.
            Return CInt(cntEntAnaCanalBase.strIdSelecionado)
        End Get
        Set(ByVal value As Int16)
            cntEntAnaCanalBase.subIdFija(value)
        End Set
    End Property

    Public Property proInstNumeroCanales() As Int16
        Get
            ' Returns the channel count, from 1 to 22.
            Return CInt(cntNumeroCanalesAnalogicos.strIdSelecionado)
        End Get
        Set(ByVal value As Int16)
            cntNumeroCanalesAnalogicos.subIdFija(value)
        End Set
    End Property

    '-----------------------------------------------------------------------------------------------------------
    Public Property proDemaEventos() As String
        Get
            ' Returns the edited events only after Accept. Before that it returns the string last
            ' set.
            Return _strDemaEventos
        End Get
        Set(ByVal value As String)
            ' Setting the value rebuilds the array and the tree immediately, and any edits already
            ' made in the tree are discarded.
            _strDemaEventos = value
            Call subDemaColocaEventos()
        End Set
    End Property


End Class
