''' <summary>
''' Edits data buffers through a worksheet, in one of two modes chosen when the form is built. In
''' the sequence check, records are read in order and each date must equal the previous one plus the
''' minutes typed in. Accepted lines go to a _TMP_SEC .DAT, and the scan stops on a gap or a
''' repeated date so the user can fix the current column before clicking again. In search mode,
''' _TMP_BUS copies of the .DAT and .BUF are made first; the form then browses or searches them one
''' record at a time, writes the current column back before every move, and on close may copy the
''' copies over the originals. Both modes share one clsRecorreBuffer reader, one record structure
''' and a grid with three earlier-record columns beside the current one.
''' </summary>
Public Class frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"

    ''' <summary>
    ''' Prefixed with a dash to each error text below; CONST_ERR_1 gets the name of the failing text
    ''' box appended when it is shown.
    ''' </summary>
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHerAnaDatSecBusMod"
    'Constantes para los mensajes de los errores
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO + "-" + "Valor no válido en :"
    ''' <summary>
    ''' Shown by the toolbar handler; CONST_ERR_3 is shown by the date search, and CONST_ERR_4 after
    ''' the close-time file replacement.
    ''' </summary>
    Protected Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO + "-" + "Error en la navegación"
    Protected Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO + "-" + "Error en la búsqueda"
    Protected Const CONST_ERR_4 As String = CONST_DESCRIPTOR_FORMULARIO + "-" + "Error al eliminar el sobrante"

    ''' <summary>
    ''' Grid layout: row 1 holds the headers, row 2 the record date, and rows from 3 one channel
    ''' each. Columns 2, 3 and 4 show the third, second and first record before the one in column 5,
    ''' which is the only column left unlocked.
    ''' </summary>
    Private Const CONST_REGISTROS_FILA_FECHA As Integer = 2
    ''' <summary>
    ''' Number of earlier records that subColocaRegistrosAnteriores fills. The k-th earlier record
    ''' goes to column CONST_REGISTROS_COLUMNA_DATO_ACTUAL - k, so k = 1, 2, 3 land on columns 4, 3
    ''' and 2, matching DATO_1, DATO_2 and DATO_3.
    ''' </summary>
    Private Const CONST_REGISTROS_ANTERIORES As Integer = 3
    Private Const CONST_REGISTROS_COLUMNA_DATO_ACTUAL As Integer = 5
    Private Const CONST_REGISTROS_COLUMNA_DATO_3 As Integer = 2
    Private Const CONST_REGISTROS_COLUMNA_DATO_2 As Integer = 3
    Private Const CONST_REGISTROS_COLUMNA_DATO_1 As Integer = 4

    ''' <summary>
    ''' Suffixes appended to the file name once .BUF is removed. The sequence check writes its
    ''' result under name_TMP_SEC, and search mode works on name_TMP_BUS copies of both files.
    ''' </summary>
    Private Const CONST_EXTENSION_FICHERO_TEMPORAL_SECUENCIA As String = "_TMP_SEC"
    Private Const CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA As String = "_TMP_BUS"

    'Colores de la hoja
    Public Const CONST_GRID_COLOR_GRIS As Integer = 8421504
    ''' <summary>
    ''' These values pack red in the low byte, then green, then blue, as Windows colour references
    ''' do: 255 is red, and 33023 (0x0080FF) gives red 255 with green 128. All are non-negative, so
    ''' the UInteger.Parse of their text used for the sheet formats does not fail.
    ''' </summary>
    Public Const CONST_GRID_COLOR_PASTEL As Integer = 15204351
    Public Const CONST_GRID_COLOR_AZUL As Integer = 8260613
    Public Const CONST_GRID_COLOR_NEGRO As Integer = 0
    Public Const CONST_GRID_COLOR_NARANJA As Integer = 33023
    Public Const CONST_GRID_COLOR_AZUL_CLARO As Integer = 13282408
    Public Const CONST_GRID_COLOR_GRIS_CLARO As Integer = 12632256
    Public Const CONST_GRID_COLOR_BLANCO As Integer = 16777215
    Public Const CONST_GRID_COLOR_AMARILLO As Integer = 8454143
    Public Const CONST_GRID_COLOR_VERDE As Integer = 32768
    Public Const CONST_GRID_COLOR_ROJO As Integer = 255
    Public Const CONST_GRID_COLOR_VIOLETA As Integer = 16761087
    Public Const CONST_GRID_COLOR_ROJO_CLARO As Integer = 8421631
    Public Const CONST_GRID_COLOR_AMARILLO_CLARO As Integer = 12648447
    Public Const CONST_GRID_COLOR_MORADILLO As Integer = 12632319
    Public Const CONST_GRID_COLOR_BLANCO_CLARO As Integer = 14737632

    ''' <summary>
    ''' Chosen by the caller in the constructor and fixed for the life of the form; it decides which
    ''' controls are enabled and what the Closed handler does with the files.
    ''' </summary>
    Public Enum enuOperaciones
        gComprobarSecuencia
        gBusquedaDatos
    End Enum

    Private _enuOperaciones As enuOperaciones
    ''' <summary>
    ''' Where the sequence check stopped. A repeated or empty record tells the next
    ''' cmdBuscarSecuencia_Click how to resume, and gNoOperacion means start or carry on normally.
    ''' </summary>
    Private _enuEstadoOperacion As enuEstadoOperacion
    ''' <summary>
    ''' Record most recently read or parsed. subReserva sizes it from the channel counts, and every
    ''' subLeeDatoBuffer call overwrites it, including the calls that fill the earlier columns.
    ''' </summary>
    Private _udtDatoBuffer As clsAdquisicion.udtDatoBuffer
    Private _clsHerramientasFicheroDatos As clsHerramientasFicheroDatos
    ''' <summary>
    ''' Reader over the .BUF being worked on. In search mode it is created once and released so the
    ''' copies can be made, then created again over the copy.
    ''' </summary>
    Private _clsRecorreBuffer As clsRecorreBuffer
    ''' <summary>
    ''' Output name without extension: name_TMP_SEC in sequence mode, name_TMP_BUS in search mode.
    ''' </summary>
    Private _strFicheroDestino As String
    ''' <summary>
    ''' Current value of the cycling progress bar, advanced by tmrActividad_Tick.
    ''' </summary>
    Private _intBarraActividad As Integer
    ''' <summary>
    ''' Sequence-check history. Element 0 is the accepted line not yet written to the output, and
    ''' elements 1 and 2 are the two lines written before it. They feed the earlier columns whenever
    ''' the check stops.
    ''' </summary>
    Private _strLineasAnteriores(2) As String
    ''' <summary>
    ''' Zero-based index of the record shown in the current column in search mode.
    ''' subFijoEscribeRegistro writes the column back under this index.
    ''' </summary>
    Private _lngNumeroRegistro As Long
    ''' <summary>
    ''' Set once the sequence check reaches the end of the buffer; the Closed handler then keeps the
    ''' _TMP_SEC files instead of deleting them.
    ''' </summary>
    Private _blnFinalizacionCorreccionSecuencial As Boolean = False

#End Region

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run before the set-up call, because that call enables, labels,
    ''' formats and sizes controls created there.
    ''' </summary>
    Public Sub New(ByRef clsError As V15_LibClasesVB.clsError, ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos, _
                   ByVal enuOperaciones As enuOperaciones)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Call subInvocacionDespuesConstructor(clsError, clsHerramientasFicheroDatos, enuOperaciones)

    End Sub

#End Region

#Region "Procedimientos"
    'procedimiento: subInvocacionDespuesConstructor
    '-----------------------------------------------------
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As V15_LibClasesVB.clsError, _
                                                ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos, _
                                                ByVal enuOperaciones As enuOperaciones)
        '---------------------------------------------------------------------------------------
        'Descripción: Inicializa variables globables del formulario  y establece valores predeterminados
        '---------------------------------------------------------------------------------------
        Dim intContador As Integer
        Dim intFilaGrid As Integer
        Dim intColorGrid As Integer
        Dim udtCellFormat As TTF160.F1CellFormat

        _clsHerramientasFicheroDatos = clsHerramientasFicheroDatos
        _enuEstadoOperacion = frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuEstadoOperacion.gNoOperacion
        _enuOperaciones = enuOperaciones

        'Configuramos el formulario dependiendo del tipo de operación
        Select Case _enuOperaciones
            ' Search mode works on copies. A reader is opened only to reject instantaneous
            ' buffers, then released so subBusquedaFormateaFicheroEscritura can build the _TMP_BUS
            ' files. proFichero is then switched to the .BUF copy, so every later step, including
            ' the reader opened after this Select, uses the copy.
            Case frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gBusquedaDatos
                cmdBuscarSecuencia.Enabled = False
                txtMinutosGrabacion.Enabled = False
                _clsRecorreBuffer = New clsRecorreBuffer(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                                                         _clsHerramientasFicheroDatos.proFichero, clsError, _
                                                         _clsHerramientasFicheroDatos.proImagenes)
                _udtDatoBuffer.subReserva(_clsRecorreBuffer.proNumeroEntradasAnalogicas, _
                                          _clsRecorreBuffer.proNumeroEntradasDigitales)
                If _clsRecorreBuffer.proModo = clsAdquisicion.enuModo.gInstantaneo Then
                    clsError.subAnadeMensaje("No es posible utilizar esta Herramienta para los buffer instantáneos")
                    ' Returning here skips the copies and the rest of the set-up; the message
                    ' stays in clsError, which the caller passed by reference.
                    Exit Sub
                End If
                _clsRecorreBuffer.subLibera()
                _udtDatoBuffer.subLibera()
                Call subBusquedaFormateaFicheroEscritura(clsError)
                ' Example: with proFichero X.BUF this becomes X_TMP_BUS.BUF, and
                ' _strFicheroDestino becomes X_TMP_BUS.
                _clsHerramientasFicheroDatos.proFichero = _
                    _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + "_TMP_BUS.BUF"
                _strFicheroDestino = _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "")
                Me.Text = "Modifica registros del Fichero: " + _
                          _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "")
                lblFicheroDestino.Text = _strFicheroDestino
            ' Sequence mode uses only the interval box and the sequence button, so browsing and
            ' date search are disabled. The output name X_TMP_SEC is written later by
            ' cmdBuscarSecuencia_Click.
            Case frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gComprobarSecuencia
                cmdPrincipio.Enabled = False
                cmdAtras.Enabled = False
                cmdDelante.Enabled = False
                dtpFechaInicio.Enabled = False
                txtHora.Enabled = False
                txtMinutos.Enabled = False
                txtSegundos.Enabled = False
                cmdBuscar.Enabled = False
                _strFicheroDestino = _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + _
                                     CONST_EXTENSION_FICHERO_TEMPORAL_SECUENCIA
                Me.Text = "Comprueba la secuencia del fichero: " + _
                          _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "")
                lblFicheroDestino.Text = _strFicheroDestino

        End Select

        ' Opened in both modes. In search mode this reads the _TMP_BUS copy, because proFichero
        ' was changed above.
        _clsRecorreBuffer = New clsRecorreBuffer(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                                                         _clsHerramientasFicheroDatos.proFichero, clsError, _
                                                         _clsHerramientasFicheroDatos.proImagenes)
        _udtDatoBuffer.subReserva(_clsRecorreBuffer.proNumeroEntradasAnalogicas, _
                                  _clsRecorreBuffer.proNumeroEntradasDigitales)

        ' Here the message is only recorded and set-up continues, so in sequence mode the form
        ' still opens.
        If _clsRecorreBuffer.proModo = clsAdquisicion.enuModo.gInstantaneo Then
            clsError.subAnadeMensaje("No es posible utilizar esta Herramienta para los buffer instantáneos")
        End If

        'Inicializamos las imágenes y los iconos
        tlbBarraHerramientas.ImageList = _clsHerramientasFicheroDatos.proImagenes.proListaImagenes16
        cmdSalir.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gCerrar
        cmdPrincipio.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gAtrasX
        cmdAtras.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gAtras
        cmdDelante.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gIniciaX
        cmdBuscarSecuencia.Image = _clsHerramientasFicheroDatos.proImagenes.proImgIcono16( _
                                   V15_LibClasesVB.clsImagenes.enuIconos16.gInica)
        cmdBuscar.Image = _clsHerramientasFicheroDatos.proImagenes.proImgIcono16( _
                                   V15_LibClasesVB.clsImagenes.enuIconos16.gBuscar)


        'Establecemos la fecha a inicio de búsqueda
        dtpFechaInicio.Value = _clsRecorreBuffer.proDemaFechaPrimerDato
        ' The search fields start at the date and time of the first record, each time part with
        ' two digits.
        txtHora.Text = _clsRecorreBuffer.proDemaFechaPrimerDato.Hour.ToString("00")
        txtMinutos.Text = _clsRecorreBuffer.proDemaFechaPrimerDato.Minute.ToString("00")
        txtSegundos.Text = _clsRecorreBuffer.proDemaFechaPrimerDato.Second.ToString("00")

        ' Channel labels start on row 3, right under the date row.
        intFilaGrid = 3
        'Establecemos el tamaño del libro
        ' Columnas: fecha y datos hasta el actual (el libro las tenía en su estado de diseño)
        AxF1Book.MaxCol = CONST_REGISTROS_COLUMNA_DATO_ACTUAL
        ' Rows are 2 for the header and date rows, plus count + 1 for each channel kind in use; a
        ' count of -1 adds nothing. With 4 analogue and 2 digital inputs, MaxRow = 2 + 5 + 3 = 10,
        ' with analogue labels on rows 3 to 6 and digital labels on rows 7 and 8.
        AxF1Book.MaxRow = 2
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            AxF1Book.MaxRow += _clsRecorreBuffer.proNumeroEntradasAnalogicas + 1
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            AxF1Book.MaxRow += _clsRecorreBuffer.proNumeroEntradasDigitales + 1
        End If

        'Establecemos cabeceras de las columnas, las filas y los tipos de datos de coda celda
        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA) = "Fecha"
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                AxF1Book.TextRC(intFilaGrid, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA) = _
                    "Canal A/D " + intContador.ToString
                intFilaGrid += 1
            Next
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                AxF1Book.TextRC(intFilaGrid, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA) = _
                    "Canal I " + intContador.ToString
                intFilaGrid += 1
            Next
        End If
        ' Row 1 carries the column titles; the earlier records run from three back in column 2 to
        ' one back in column 4.
        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA - 1, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA) = "Campos"

        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA - 1, CONST_REGISTROS_COLUMNA_DATO_3) = _
            "Dato Anterior - 3"
        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA - 1, CONST_REGISTROS_COLUMNA_DATO_2) = _
            "Dato Anterior - 2"
        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA - 1, CONST_REGISTROS_COLUMNA_DATO_1) = _
            "Dato Anterior - 1"
        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA - 1, CONST_REGISTROS_COLUMNA_DATO_ACTUAL) = _
            "Dato Actual"

        'Establecemos Formatos de Área de Campos
        udtCellFormat = AxF1Book.CreateNewCellFormat()
        udtCellFormat.AlignHorizontal = TTF160.F1HAlignConstants.F1HAlignCenter
        udtCellFormat.FontBold = True

        ' PatternStyle 1 fills the cell with PatternFG, here blue, under the bold white text.
        intColorGrid = CONST_GRID_COLOR_AZUL
        udtCellFormat.PatternFG = UInteger.Parse(intColorGrid.ToString)
        udtCellFormat.PatternStyle = 1
        intColorGrid = CONST_GRID_COLOR_BLANCO
        udtCellFormat.FontColor = UInteger.Parse(intColorGrid.ToString)

        AxF1Book.SetSelection(CONST_REGISTROS_FILA_FECHA - 1, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, _
                                  CONST_REGISTROS_FILA_FECHA - 1, AxF1Book.MaxCol)

        ' SetCellFormat acts on the current selection, so each SetSelection has to come before the
        ' format it should receive.
        AxF1Book.SetCellFormat(udtCellFormat)

        'Establecemos Formatos de Área de Datos
        AxF1Book.SetSelection(CONST_REGISTROS_FILA_FECHA, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, _
                                  AxF1Book.MaxRow, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA)

        ' The same format object is reused for the channel label column with only its alignment
        ' changed, so the labels also get bold white text on blue.
        udtCellFormat.AlignHorizontal = TTF160.F1HAlignConstants.F1HAlignRight

        AxF1Book.SetCellFormat(udtCellFormat)

        'Establecemos Formatos de Área de Datos anteriores
        udtCellFormat = AxF1Book.CreateNewCellFormat()
        ' A fresh format is used for columns 2 to MaxCol - 1 so that none of the header styling
        ' carries over; they only get a yellow fill.
        AxF1Book.SetSelection(CONST_REGISTROS_FILA_FECHA, CONST_REGISTROS_COLUMNA_DATO_3, _
                                  AxF1Book.MaxRow, AxF1Book.MaxCol - 1)

        intColorGrid = CONST_GRID_COLOR_AMARILLO
        udtCellFormat.PatternFG = UInteger.Parse(intColorGrid.ToString)
        udtCellFormat.PatternStyle = 1

        AxF1Book.SetCellFormat(udtCellFormat)

        'Establecemos Formatos de Área de Datos actuales
        udtCellFormat = AxF1Book.CreateNewCellFormat()
        ' Only the current column is unlocked. The next block locks its date cell in row 2 again,
        ' so the date stays as read or as computed for a gap.
        udtCellFormat.ProtectionLocked = False

        AxF1Book.SetSelection(CONST_REGISTROS_FILA_FECHA, AxF1Book.MaxCol, _
                                  AxF1Book.MaxRow, AxF1Book.MaxCol)

        intColorGrid = CONST_GRID_COLOR_BLANCO
        udtCellFormat.PatternFG = UInteger.Parse(intColorGrid.ToString)
        udtCellFormat.PatternStyle = 1

        AxF1Book.SetCellFormat(udtCellFormat)

        'Establecemos Formatos de Área de Datos de primera fila
        udtCellFormat = AxF1Book.CreateNewCellFormat()
        udtCellFormat.ProtectionLocked = True

        AxF1Book.SetSelection(CONST_REGISTROS_FILA_FECHA, AxF1Book.MaxCol, _
                                  CONST_REGISTROS_FILA_FECHA, AxF1Book.MaxCol)

        AxF1Book.SetCellFormat(udtCellFormat)

        'Dimensionamos el ancho de la columna
        AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, 1, _
                                 AxF1Book.MaxRow, AxF1Book.MaxCol, True)


        ' The progress bar and status label stay hidden until a scan or a stop needs them.
        pgbActividad.Visible = False

        lblMensaje.Visible = False

        ' Only search mode shows a record at once; the sequence check fills the grid when it
        ' stops.
        Select Case _enuOperaciones
            Case frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gBusquedaDatos
                Call subBusquedaRegistroInicial(clsError)
        End Select

    End Sub
    ''' <summary>
    ''' Runs CInt on the text at every change, so any text that converts passes, including
    ''' out-of-range times such as 75. On failure, including an empty box, the error form is shown
    ''' and the text is reset to "00", which fires TextChanged once more and then converts.
    ''' </summary>
    Private Sub subChequeaCampoNumerico(ByRef txtCampo As TextBox)
        '-------------------------------------------------------
        ' Procedimiento: subChequeaCampoNumerico
        ' Descripción:  Cuando en un txt se especifique que sólo admite datos
        '               numéricos, esta función generará un mensaje de error en el caso
        '               que se introduzca en el campo cualquier carácter no numérico
        '-------------------------------------------------------
        Dim intCampoTemporal As Integer

        Try
            intCampoTemporal = CInt(txtCampo.Text)
        Catch exc As Exception
            Dim frm As New V15_LibClasesVB.frmError
            frm.enuMuestraError(CONST_ERR_1 + txtCampo.Name, exc)
            txtCampo.Text = "00"
        End Try

    End Sub
    ''' <summary>
    ''' Fills a column for a missing record: the given date in row 2 and zero in every channel row.
    ''' The row order is the same as in subColocaRegistroGrid, so the user can type the values in
    ''' place.
    ''' </summary>
    Private Sub subColocaHuecoGrid(ByVal intColumna As Integer, ByVal dtmFecha As System.DateTime)
        Dim intSensores As Integer
        Dim intContador As Integer

        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA, intColumna) = _
            dtmFecha.ToString("dd/MM/yyyy HH:mm:ss")
        intSensores = CONST_REGISTROS_FILA_FECHA + 1
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                AxF1Book.NumberRC(intSensores, intColumna) = 0
                intSensores += 1
            Next
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                AxF1Book.NumberRC(intSensores, intColumna) = 0
                intSensores += 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' Writes the date as dd/MM/yyyy HH:mm:ss in row 2, then the analogue values from sngValores
    ''' and the digital ones from shtValores on consecutive rows from 3. A channel kind whose count
    ''' is -1 is skipped, as in the row sizing of the constructor.
    ''' </summary>
    Private Sub subColocaRegistroGrid(ByVal intColumna As Integer, ByVal udtDatoBuffer As clsAdquisicion.udtDatoBuffer)
        Dim intSensores As Integer
        Dim intContador As Integer

        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA, intColumna) = _
            udtDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss")
        intSensores = CONST_REGISTROS_FILA_FECHA + 1
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                AxF1Book.NumberRC(intSensores, intColumna) = udtDatoBuffer.sngValores(intContador)
                intSensores += 1
            Next
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                AxF1Book.NumberRC(intSensores, intColumna) = udtDatoBuffer.shtValores(intContador)
                intSensores += 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' Blanks a column for an earlier record that does not exist: an empty date and zero in every
    ''' channel.
    ''' </summary>
    Private Sub subColocaLimpiaRegistroGrid(ByVal intColumna As Integer)
        Dim intSensores As Integer
        Dim intContador As Integer

        AxF1Book.TextRC(CONST_REGISTROS_FILA_FECHA, intColumna) = ""
        intSensores = CONST_REGISTROS_FILA_FECHA + 1
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                AxF1Book.NumberRC(intSensores, intColumna) = 0
                intSensores += 1
            Next
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                AxF1Book.NumberRC(intSensores, intColumna) = 0
                intSensores += 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads a column back as one buffer line: the cell entries, date first, then every channel in
    ''' grid row order, each followed by a semicolon. With two analogue channels and one digital it
    ''' gives "date;a0;a1;d0;". The result is written back by subFijoEscribeRegistro or kept as a
    ''' pending sequence line, so the row order here must match the one the grid writers use.
    ''' </summary>
    Private Function strColocaGridLinea(ByVal intColumna As Integer) As String
        Dim intSensores As Integer
        Dim intContador As Integer
        Dim strTotal As String

        strTotal = Me.AxF1Book.EntryRC(CONST_REGISTROS_FILA_FECHA, intColumna) + ";"
        intSensores = CONST_REGISTROS_FILA_FECHA + 1
        If _clsRecorreBuffer.proNumeroEntradasAnalogicas <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                strTotal = strTotal + Me.AxF1Book.EntryRC(intSensores, intColumna) + ";"
                intSensores += 1
            Next
        End If
        If _clsRecorreBuffer.proNumeroEntradasDigitales <> -1 Then
            For intContador = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                strTotal = strTotal + Me.AxF1Book.EntryRC(intSensores, intColumna) + ";"
                intSensores += 1
            Next
        End If

        Return strTotal

    End Function
    ''' <summary>
    ''' Fills columns 4, 3 and 2 with records _lngNumeroRegistro - 1, - 2 and - 3, seeking each by
    ''' index. Indexes below 0 blank their column, so at record 1 only column 4 shows data.
    ''' Afterwards the reader and _udtDatoBuffer hold the last record read here, not the current
    ''' one.
    ''' </summary>
    Private Sub subColocaRegistrosAnteriores(ByVal clsError As V15_LibClasesVB.clsError)
        Dim intContador As Integer
        Dim lngNumeroRegistro As Long

        lngNumeroRegistro = _clsRecorreBuffer.proPosicionFichero
        For intContador = 1 To CONST_REGISTROS_ANTERIORES
            If (_lngNumeroRegistro - intContador) >= 0 Then
                _clsRecorreBuffer.enuFijoFijaRegistro(clsError, _lngNumeroRegistro - intContador)
                _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL - intContador, _
                                           _udtDatoBuffer)
            Else
                Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL - intContador)
            End If
        Next
        lngNumeroRegistro = _clsRecorreBuffer.proPosicionFichero
    End Sub
    Private Sub subBusquedaRegistroInicial(ByVal clsError As V15_LibClasesVB.clsError)
        '-------------------------------------------------------
        ' Procedimiento: subBusquedaRegistroInicial
        ' Descripción:   Situa la búsqueda en el primer registro del buffer
        '-------------------------------------------------------

        _lngNumeroRegistro = 0
        ' Rewinds the reader and reads the first record; an empty buffer returns with the grid
        ' unchanged.
        _clsRecorreBuffer.enuDemaFijaIniciofichero(clsError)
        If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
            Exit Sub
        End If
        _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)
        ' Record 0 has nothing before it, so the three earlier columns are blanked rather than
        ' read.
        Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, _udtDatoBuffer)
        Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_1)
        Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_2)
        Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_3)

        'Dimensionamos el ancho de la columna
        AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, _
                                 AxF1Book.MaxRow, AxF1Book.MaxCol, True)

        'Posicionamos el cursor
        AxF1Book.SetActiveCell(CONST_REGISTROS_FILA_FECHA + 1, _
                               CONST_REGISTROS_COLUMNA_DATO_ACTUAL)

    End Sub
    ''' <summary>
    ''' Edits in the current column are saved under the old index before the bounds check, so
    ''' pressing back at record 0 still stores them and then does nothing else. The previous record
    ''' is reached by seeking its index directly.
    ''' </summary>
    Private Sub subBusquedaRegistroAnterior(ByVal clsError As V15_LibClasesVB.clsError)
        '-------------------------------------------------------
        ' Procedimiento: subBusquedaRegistroAnterior
        ' Descripción:   Situa la búsqueda en el registro anterior al actual del buffer
        '-------------------------------------------------------

        'Guardamos la linea actual de la hoja
        Call _clsRecorreBuffer.subFijoEscribeRegistro(clsError, _lngNumeroRegistro, _
                                                      strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL))

        'Verificamos que no accedemos a una posición anterior al comienzo del buffer
        If _lngNumeroRegistro > 0 Then
            _lngNumeroRegistro -= 1
        Else
            Exit Sub
        End If
        _clsRecorreBuffer.enuFijoFijaRegistro(clsError, _lngNumeroRegistro)
        _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)
        Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, _udtDatoBuffer)

        Call subColocaRegistrosAnteriores(clsError)

    End Sub
    ''' <summary>
    ''' After saving the column, the reader is asked for the next record. At the end of the buffer
    ''' the index and grid stay unchanged; the index is raised only after a record was actually
    ''' read.
    ''' </summary>
    Private Sub subBusquedaRegistroSiguiente(ByVal clsError As V15_LibClasesVB.clsError)
        '-------------------------------------------------------
        ' Procedimiento: subBusquedaRegistroSiguiente
        ' Descripción:   Situa la búsqueda en el siguiente registro al actual del buffer
        '-------------------------------------------------------

        'Guardamos la linea actual de la hoja
        Call _clsRecorreBuffer.subFijoEscribeRegistro(clsError, _lngNumeroRegistro, _
                                                      strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL))

        If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
            Exit Sub
        End If

        _lngNumeroRegistro += 1
        _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)
        Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, _udtDatoBuffer)

        Call subColocaRegistrosAnteriores(clsError)

        'Dimensionamos el ancho de la columna
        AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, _
                                 AxF1Book.MaxRow, AxF1Book.MaxCol, True)

        'Posicionamos el cursor
        AxF1Book.SetActiveCell(CONST_REGISTROS_FILA_FECHA + 1, _
                               CONST_REGISTROS_COLUMNA_DATO_ACTUAL)

    End Sub
    ''' <summary>
    ''' Each .DAT line whose length is neither 7 nor 8 is completed by strFijoCompletaLineaRegistro
    ''' against the fill line from strFijoLineaRelleno, then written to X_TMP_BUS.DAT. Those two
    ''' lengths are those of "[Datos]" and "[/Datos]", the markers cmdBuscarSecuencia_Click writes,
    ''' so such lines pass unchanged. The .BUF is then copied to X_TMP_BUS.BUF.
    ''' </summary>
    Private Sub subBusquedaFormateaFicheroEscritura(ByRef clsError As V15_LibClasesVB.clsError)
        '-------------------------------------------------------
        ' Procedimiento: subBusquedaFormateaFicheroEscritura
        ' Descripción:   Crea un documento donde, una vez formateado se escribe
        '-------------------------------------------------------
        Dim clsRecorreBufferTemporal As New clsRecorreBuffer
        Dim intFichero As Integer
        Dim intFicheroSalida As Integer
        Dim strLineaFichero As String
        Dim strRellenoTemporal As String

        Try

            'Obtenemos una línea en la cual la longitud de todos los campos está formateada
            strRellenoTemporal = clsRecorreBufferTemporal.strFijoLineaRelleno()
            intFichero = FreeFile()
            'Abrimos el fichero en modo normal de lectura
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"), OpenMode.Input, OpenAccess.Read)
            'Abrimos un fichero con extensión _TMP_BUS en modo de acceso escritura
            intFicheroSalida = FreeFile()
            FileOpen(intFicheroSalida, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + "_TMP_BUS.DAT", _
                     OpenMode.Output, OpenAccess.Write)


            ' Do...Loop Until runs the body before testing EOF, so an empty .DAT makes LineInput
            ' throw; the Catch records the error and the .BUF copy is not made.
            Do
                'Leemos lo que hay en el fichero
                strLineaFichero = LineInput(intFichero)

                'Verificamos la longitud del registro, si es distinta
                'a 7 u 8 (menos probable), el dato es erroneo
                If strLineaFichero.Length <> 7 And strLineaFichero.Length <> 8 Then
                    strLineaFichero = clsRecorreBufferTemporal.strFijoCompletaLineaRegistro(strLineaFichero, _
                                                                                            strRellenoTemporal)
                End If

                'Lo escribimos en el fichero
                PrintLine(intFicheroSalida, strLineaFichero)

                ' Lets the form repaint and the activity timer tick during a long file.
                System.Windows.Forms.Application.DoEvents()
            Loop Until EOF(intFichero)

            'Cerramos los ficheros
            FileClose(intFichero)
            FileClose(intFicheroSalida)

            ' File.Copy does not overwrite an existing target, hence the delete of an older copy
            ' first.
            If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + "_TMP_BUS.BUF") = True Then
                System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + "_TMP_BUS.BUF")
            End If
            System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + "_TMP_BUS.BUF")

        Catch exc As Exception
            clsError.subAnadeMensaje(exc)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on close in search mode, when proFichero already names the _TMP_BUS copy. It rewrites
    ''' that copy's .DAT, dropping the last semicolon field from every line that is not 7 or 8
    ''' characters long. The work goes through an intermediate X_TMP_BUS_TMP_BUS file with no
    ''' extension, which is then copied back over the .DAT and deleted.
    ''' </summary>
    Private Sub subBusquedaLimpiaFicheroEscritura(ByRef clsError As V15_LibClasesVB.clsError)
        '-------------------------------------------------------
        ' Procedimiento: subBusquedaLimpiaFicheroEscritura
        ' Descripción:   Recoge el fichero temporal y el original y los compara eliminando aquellas
        '                lineas del fichero definitivo que no han sido reescritas por el fichero antiguo
        '-------------------------------------------------------
        Dim intFichero As Integer
        Dim intFicheroSalida As Integer
        Dim strLineaFichero As String

        Try

            intFichero = FreeFile()
            'Abrimos el fichero en modo normal de lectura
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"), OpenMode.Input, OpenAccess.Read)
            'Abrimos un fichero con extensión _TMP_BUS en modo de acceso escritura
            intFicheroSalida = FreeFile()
            FileOpen(intFicheroSalida, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + _
                     CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, OpenMode.Output, OpenAccess.Write)


            Do
                'Leemos lo que hay en el fichero
                strLineaFichero = LineInput(intFichero)

                'Verificamos la longitud del registro, si es distinta
                'a 7 u 8 (menos probable), el dato es erroneo
                If strLineaFichero.Length <> 7 And strLineaFichero.Length <> 8 Then
                    ' Example: "d;a;b;x;" loses its trailing semicolon to give "d;a;b;x", then the
                    ' field x to give "d;a;b", and gets ";" back as "d;a;b;". A line with no
                    ' semicolon makes Substring throw, and the Catch records it.
                    strLineaFichero = strLineaFichero.Substring(0, strLineaFichero.LastIndexOf(";"))
                    strLineaFichero = strLineaFichero.Substring(0, strLineaFichero.LastIndexOf(";"))
                    strLineaFichero += ";"
                End If

                'Lo escribimos en el fichero
                PrintLine(intFicheroSalida, strLineaFichero)

                System.Windows.Forms.Application.DoEvents()
            Loop Until EOF(intFichero)

            'Cerramos los ficheros
            FileClose(intFichero)
            FileClose(intFicheroSalida)

            ' The .DAT is deleted first because File.Copy without overwrite fails on an existing
            ' target.
            System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"))

            System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + _
                     CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, _
                     _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"))

            System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "") + _
                     CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA)

        Catch exc As Exception
            clsError.subAnadeMensaje(exc)
        End Try

    End Sub
#End Region

#Region "Eventos propios del Form"

    ''' <summary>
    ''' While a scan reads the buffer its exit button is disabled, and the close box waits as well:
    ''' the Closed handler below releases that buffer.
    ''' </summary>
    Private Sub frmHerramientasComprobarSecuencia_Closing(ByVal sender As Object, _
                                                          ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not cmdSalir.Enabled
    End Sub

    ''' <summary>
    ''' In search mode this handler decides what happens to the _TMP_BUS copies. After saving the
    ''' current column and releasing the reader, it replaces the originals with the cleaned copies,
    ''' keeps the copies (cleaned) or deletes them, depending on two questions. In sequence mode it
    ''' releases the reader and, unless the check reached its end, deletes the partial _TMP_SEC
    ''' files.
    ''' </summary>
    Private Sub frmHerramientasComprobarSecuencia_Closed(ByVal sender As Object, _
                                                         ByVal e As System.EventArgs) Handles MyBase.Closed
        '-------------------------------------------------------
        ' Procedimiento: frmHerramientasComprobarSecuencia_Closed
        ' Descripción:   Borra ficheros temporales
        '-------------------------------------------------------
        Dim clsError As V15_LibClasesVB.clsError
        Dim frmMensaje As V15_LibClasesVB.frmMensaje
        Dim frmError As V15_LibClasesVB.frmError

        If _enuOperaciones = enuOperaciones.gBusquedaDatos Then
            clsError = New V15_LibClasesVB.clsError

            ' The last edits are written before the reader is released below.
            Call _clsRecorreBuffer.subFijoEscribeRegistro(clsError, _lngNumeroRegistro, _
                                                      strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL))

            _udtDatoBuffer.subLibera()
            _clsRecorreBuffer.subLibera()

            cmdPrincipio.Enabled = False
            cmdAtras.Enabled = False
            cmdDelante.Enabled = False
            dtpFechaInicio.Enabled = False
            txtHora.Enabled = False
            txtMinutos.Enabled = False
            txtSegundos.Enabled = False
            cmdBuscar.Enabled = False
            cmdSalir.Enabled = False

            frmMensaje = _
                New V15_LibClasesVB.frmMensaje("Atención", "¿Desea sobreescribir los ficheros originales?", _
                                                V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptarCancelar)

            ' OK replaces the originals. With proFichero X_TMP_BUS.BUF, the .DAT name is
            ' X_TMP_BUS.DAT, and removing _TMP_BUS gives X.DAT and X.BUF. The originals are
            ' deleted first because File.Copy does not overwrite; both copies are then copied onto
            ' them and deleted. The copy steps run whether or not the cleaning recorded an error.
            If frmMensaje.ShowDialog() = Windows.Forms.DialogResult.OK Then
                tmrActividad.Enabled = True
                pgbActividad.Visible = True
                ' Cleaning is skipped if saving the last column already recorded an error.
                If Not clsError.proHayErrores Then
                    Call subBusquedaLimpiaFicheroEscritura(clsError)
                End If

                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT").Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, "")) = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT").Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, ""))
                End If

                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                     _clsHerramientasFicheroDatos.proFichero.Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, "")) = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero.Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, ""))
                End If
                System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero.Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, ""))
                System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"), _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                         _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT").Replace(CONST_EXTENSION_FICHERO_TEMPORAL_BUSQUEDA, ""))

                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT")) = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"))
                End If

                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _clsHerramientasFicheroDatos.proFichero) = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _clsHerramientasFicheroDatos.proFichero)
                End If
            Else
                ' When the overwrite is declined, OK keeps the copies (still cleaned) and Cancel
                ' deletes both copies; either way the originals are untouched.
                frmMensaje = New V15_LibClasesVB.frmMensaje("Atención", "¿Desea Mantener los ficheros temporales?", _
                                                            V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptarCancelar)
                If frmMensaje.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    tmrActividad.Enabled = True
                    pgbActividad.Visible = True
                    If Not clsError.proHayErrores Then
                        Call subBusquedaLimpiaFicheroEscritura(clsError)
                    End If
                Else
                    If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                            _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT")) = True Then
                        System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                            _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"))
                    End If
                    If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                            _clsHerramientasFicheroDatos.proFichero) = True Then
                        System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                            _clsHerramientasFicheroDatos.proFichero)
                    End If
                End If
            End If

            tmrActividad.Enabled = False
            pgbActividad.Visible = False

            ' Errors from the final save and the cleaning are shown together under CONST_ERR_4.
            If clsError.proHayErrores Then
                frmError = New V15_LibClasesVB.frmError
                frmError.enuMuestraError(CONST_ERR_4, clsError)
            End If
        Else
            ' Sequence mode only releases the reader and the record here; its files are handled
            ' below.
            _udtDatoBuffer.subLibera()
            _clsRecorreBuffer.subLibera()
        End If

        ' A check closed before its end leaves partial _TMP_SEC files, which are deleted here with
        ' any failure ignored. A finished check has set the flag, so its output survives this
        ' handler.
        If _enuOperaciones = enuOperaciones.gComprobarSecuencia And _
           _blnFinalizacionCorreccionSecuencial = False Then
            Try
                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _strFicheroDestino + ".BUF") = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _strFicheroDestino + ".BUF")
                End If
                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _strFicheroDestino + ".DAT") = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                        _strFicheroDestino + ".DAT")
                End If
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Maps toolbar positions: 0 closes, 2 goes to the first record, 3 goes back and 4 goes
    ''' forward; other positions do nothing. Exceptions and reader errors are gathered in one
    ''' clsError and shown with CONST_ERR_2.
    ''' </summary>
    Private Sub tooBarraHerramientas_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbBarraHerramientas.ButtonClick
        '-------------------------------------------------------
        ' Procedimiento: tooBarraHerramientas_ButtonClick
        ' Descripción:   Control de los Botones del ToolBar
        '-------------------------------------------------------
        Dim intIndice As Integer = Me.tlbBarraHerramientas.Buttons.IndexOf(e.Button)
        Dim clsError As V15_LibClasesVB.clsError = New V15_LibClasesVB.clsError
        Dim frmError As V15_LibClasesVB.frmError

        Try
            Select Case intIndice
                Case 0  'El botón de Salir
                    Me.Close()
                Case 2
                    ' The current column is written back first, as going back or forward does.
                    Call _clsRecorreBuffer.subFijoEscribeRegistro(clsError, _lngNumeroRegistro, _
                                                                  strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL))
                    subBusquedaRegistroInicial(clsError)
                Case 3
                    subBusquedaRegistroAnterior(clsError)
                Case 4
                    subBusquedaRegistroSiguiente(clsError)
            End Select
        Catch exc As Exception
            clsError.subAnadeMensaje(exc)
        End Try

        If clsError.proHayErrores Then
            frmError = New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_2, clsError)
        End If
    End Sub

    ''' <summary>
    ''' Cycles the bar from 0 up to Maximum and back to 0. The value is shown before it is advanced,
    ''' so with Maximum 100 the ticks show 0, 1, ..., 100, 0, ...
    ''' </summary>
    Private Sub tmrActividad_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrActividad.Tick
        '-------------------------------------------------------
        ' Procedimiento: tmrActividad_Tick
        ' Descripción:   Marca la barra de progreso que indica que el programa está operando
        '-------------------------------------------------------
        pgbActividad.Value = _intBarraActividad
        If _intBarraActividad < pgbActividad.Maximum Then
            _intBarraActividad += 1
        Else
            _intBarraActividad = 0
        End If
    End Sub

    ''' <summary>
    ''' Each time box, and the interval box, is checked for a whole number as it is typed.
    ''' </summary>
    Private Sub txtSegundos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSegundos.TextChanged
        '-------------------------------------------------------
        ' Procedimiento: txtSegundos_TextChanged
        ' Descripción:   Control de la entrada de los datos en los segundos
        '-------------------------------------------------------
        Call subChequeaCampoNumerico(txtSegundos)
    End Sub

    Private Sub txtHora_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHora.TextChanged
        '-------------------------------------------------------
        ' Procedimiento: txtHora_TextChanged
        ' Descripción:   Control de la entrada de los datos en la hora
        '-------------------------------------------------------
        Call subChequeaCampoNumerico(txtHora)
    End Sub

    Private Sub txtMinutos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutos.TextChanged
        '-------------------------------------------------------
        ' Procedimiento: txtMinutos_TextChanged
        ' Descripción:   Control de la entrada de los datos en los minutos
        '-------------------------------------------------------
        Call subChequeaCampoNumerico(txtMinutos)
    End Sub

    ''' <summary>
    ''' The interval is converted again with CInt at every sequence-check click, but the box is
    ''' disabled after the first one, so the first value entered stays in use.
    ''' </summary>
    Private Sub txtMinutosGrabacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutosGrabacion.TextChanged
        '-------------------------------------------------------
        ' Procedimiento: txtMinutosGrabacion_TextChanged
        ' Descripción:   Control de la entrada de los datos en los minutos
        '-------------------------------------------------------
        Call subChequeaCampoNumerico(txtMinutosGrabacion)
    End Sub

    ''' <summary>
    ''' Runs one stretch of the sequence check per click. Static locals keep, across clicks, the
    ''' expected next date (dtmFechaOriginal), the last accepted date (dtmFechaActual) and whether
    ''' any stop has ever happened. A record is accepted when its date equals the expected one. A
    ''' date equal to the last accepted one stops the scan as repeated, and any other date stops it
    ''' as empty. The next click resumes using the grid's current column.
    ''' </summary>
    Private Sub cmdBuscarSecuencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarSecuencia.Click
        '-------------------------------------------------------
        ' Procedimiento: cmdBuscarSecuencia_Click
        ' Descripción:   Evento activado con el botón de Buscar
        '-------------------------------------------------------

        Static dtmFechaOriginal As DateTime
        Static dtmFechaAnterior As DateTime
        Static dtmFechaActual As DateTime
        Dim clsError As V15_LibClasesVB.clsError = New V15_LibClasesVB.clsError
        Dim intFichero As Integer
        Dim intMinutos As Integer = CInt(txtMinutosGrabacion.Text)
        Dim frmMensaje As V15_LibClasesVB.frmMensaje
        Static blnRetorno As Boolean = False

        'Mostramos la barra de progreso
        pgbActividad.Visible = True
        tmrActividad.Enabled = True
        lblMensaje.Visible = False

        'Deshabilitamos y habilitamos los controles
        cmdBuscarSecuencia.Enabled = False
        intFichero = FreeFile()

        ' On the first click the reader is rewound and the first record is read before the loop,
        ' so that record becomes the pending line and the loop starts with the second. Example:
        ' with interval 10 and first date T, the expected date is T + 10. The output is created
        ' afresh here, and later clicks append to it.
        If _enuEstadoOperacion = enuEstadoOperacion.gNoOperacion Then
            'Marcamos la fecha inicial
            dtmFechaAnterior = _clsRecorreBuffer.proDemaFechaPrimerDato
            _clsRecorreBuffer.enuDemaFijaIniciofichero(clsError)
            'Leemos el primer elemento
            If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
                ' An empty buffer leaves here before the output file is opened.
                Exit Sub  'Es el final del buffer
            End If
            'La fecha le sumamos los minutos de grabación
            dtmFechaOriginal = DateAdd(DateInterval.Minute, intMinutos, dtmFechaAnterior)
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                    _strFicheroDestino + ".DAT", OpenMode.Output)
            ' "[Datos]" is written first and the first record is the first pending line.
            ' "[/Datos]" closes the file when the end is reached.
            PrintLine(intFichero, "[Datos]")
            _strLineasAnteriores(0) = _clsRecorreBuffer.proUltimaLineaFicheroLeida
            txtMinutosGrabacion.Enabled = False
        Else
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                    _strFicheroDestino + ".DAT", OpenMode.Append)
        End If

        'Si alguna vez hemos encontrado un registro repetido, la fecha original de control la basamos en esta
        'en lugar de en la primera almacenada en el buffer
        If _enuEstadoOperacion = enuEstadoOperacion.gRegistroRepetido Then
            'Marcamos la fecha original a la del registro que se repitió
            dtmFechaActual = dtmFechaOriginal
            ' When resuming after a repeat, the grid's current column, showing the repeated record
            ' as the user left it, replaces the pending line, so only one line with that date is
            ' written. The last accepted date is set to the expected one, so the next record must
            ' carry the expected date or it stops as empty. Example: after T, T + 10 and a second
            ' T + 10, the next record must be T + 20.
            _strLineasAnteriores(0) = Me.strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL)
            _enuEstadoOperacion = enuEstadoOperacion.gNoOperacion
        End If

        ' When resuming after a gap, the grid column, dated with the expected date by
        ' subColocaHuecoGrid, counts as an accepted record. The old pending line is written, the
        ' grid line becomes pending, and the expected date moves on one interval. Example: with T
        ' + 20 missing and T + 30 read, the filled column stands for T + 20 and the next expected
        ' date is T + 30.
        If _enuEstadoOperacion = enuEstadoOperacion.gRegistroVacio Then
            dtmFechaActual = dtmFechaOriginal
            'Si la fecha primera se ha retrasado, la marcamos con ésta naturalmente
            dtmFechaOriginal = DateAdd(DateInterval.Minute, intMinutos, dtmFechaOriginal)
            PrintLine(intFichero, _strLineasAnteriores(0))
            _strLineasAnteriores(2) = _strLineasAnteriores(1)
            _strLineasAnteriores(1) = _strLineasAnteriores(0)
            _strLineasAnteriores(0) = Me.strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL)
        End If

        ' While the loop runs cmdSalir is off, so the Closing handler refuses to close the form
        ' mid-scan.
        cmdSalir.Enabled = False
        Do
            ' After a gap the reader is not advanced, so the record that caused the stop is
            ' checked again against the new expected date. T + 30 is now accepted, and a gap of
            ' several intervals stops once for each missing slot.
            If _enuEstadoOperacion = enuEstadoOperacion.gRegistroVacio Then
                _enuEstadoOperacion = enuEstadoOperacion.gNoOperacion
            Else
                If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
                    _enuEstadoOperacion = enuEstadoOperacion.gFinalizado
                    Exit Do 'Es el final del buffer
                End If
            End If

            _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)

            ' The comparison is exact DateTime equality, so a record off by one second counts as a
            ' gap.
            If _udtDatoBuffer.dtmFecha <> dtmFechaOriginal And _udtDatoBuffer.dtmFecha <> dtmFechaActual Then
                _enuEstadoOperacion = enuEstadoOperacion.gRegistroVacio
                blnRetorno = True
                Exit Do
            ElseIf _udtDatoBuffer.dtmFecha <> dtmFechaOriginal And _udtDatoBuffer.dtmFecha = dtmFechaActual Then
                _enuEstadoOperacion = enuEstadoOperacion.gRegistroRepetido
                blnRetorno = True
                Exit Do
            Else
                ' On acceptance, the pending line is written only now, one record late. This
                ' leaves it unwritten while a stop can still show it in column 4 and, after a
                ' repeat, replace it.
                dtmFechaActual = dtmFechaOriginal
                'La fecha le sumamos los minutos de grabación
                dtmFechaOriginal = DateAdd(DateInterval.Minute, intMinutos, dtmFechaOriginal)
                PrintLine(intFichero, _strLineasAnteriores(0))
                _strLineasAnteriores(2) = _strLineasAnteriores(1)
                _strLineasAnteriores(1) = _strLineasAnteriores(0)
                ' The raw line just read becomes pending, rather than a line rebuilt from
                ' _udtDatoBuffer.
                _strLineasAnteriores(0) = _clsRecorreBuffer.proUltimaLineaFicheroLeida
            End If

            System.Windows.Forms.Application.DoEvents()
        Loop
        cmdSalir.Enabled = True

        If _enuEstadoOperacion = enuEstadoOperacion.gRegistroRepetido Then
            ' The current column is drawn first because parsing the history lines below overwrites
            ' _udtDatoBuffer. Earlier columns whose history entry is empty are blanked.
            Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, _udtDatoBuffer)
            If _strLineasAnteriores(0) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(0), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_1, _udtDatoBuffer)
            Else
                Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_1)
            End If
            If _strLineasAnteriores(1) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(1), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_2, _udtDatoBuffer)
            Else
                Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_2)
            End If

            If _strLineasAnteriores(2) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(2), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_3, _udtDatoBuffer)
            Else
                Call subColocaLimpiaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_3)
            End If

            'Dimensionamos el ancho de la columna
            AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, 1, _
                                     AxF1Book.MaxRow, AxF1Book.MaxCol, True)

            'Posicionamos el cursor
            AxF1Book.SetActiveCell(2, CONST_REGISTROS_COLUMNA_DATO_ACTUAL)

        End If

        ' For a gap, the current column gets the expected date and zeros to be filled in. Earlier
        ' columns with an empty history entry keep whatever they last showed.
        If _enuEstadoOperacion = enuEstadoOperacion.gRegistroVacio Then

            Call subColocaHuecoGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, dtmFechaOriginal)
            If _strLineasAnteriores(0) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(0), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_1, _udtDatoBuffer)
            End If
            If _strLineasAnteriores(1) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(1), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_2, _udtDatoBuffer)
            End If

            If _strLineasAnteriores(2) <> "" Then
                _clsRecorreBuffer.subLeeDatoBuffer(_strLineasAnteriores(2), clsError, _udtDatoBuffer)
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_3, _udtDatoBuffer)
            End If

            'Dimensionamos el ancho de la columna
            AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, 1, _
                                     AxF1Book.MaxRow, AxF1Book.MaxCol, True)

            'Posicionamos el cursor
            AxF1Book.SetActiveCell(2, CONST_REGISTROS_COLUMNA_DATO_ACTUAL)
        End If

        'Hemos llegado al final de la búsqueda
        If _enuEstadoOperacion = enuEstadoOperacion.gFinalizado Then
            ' At the end, the last pending line and the closing marker complete the .DAT, and the
            ' source .BUF is copied beside it as X_TMP_SEC.BUF; copy errors are ignored. The flag
            ' is set first so that the Closed handler, run through Me.Close below, keeps these
            ' files.
            _blnFinalizacionCorreccionSecuencial = True
            txtMinutosGrabacion.Enabled = False
            pgbActividad.Visible = False
            tmrActividad.Enabled = False
            PrintLine(intFichero, _strLineasAnteriores(0))
            PrintLine(intFichero, "[/Datos]")
            Try
                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                             _strFicheroDestino + ".BUF") = True Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                                     _strFicheroDestino + ".BUF")
                End If
                System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                                 _clsHerramientasFicheroDatos.proFichero, _clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                                 _strFicheroDestino + ".BUF")
            Catch
            End Try

            frmMensaje = New V15_LibClasesVB.frmMensaje("Atención", "La comprobación de la secuencia se ha realizado con éxito", _
                                                        V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            frmMensaje.ShowDialog()
            Me.Close()
        End If

        ' The label tells the user why the scan stopped.
        Select Case _enuEstadoOperacion
            Case enuEstadoOperacion.gNoOperacion
                lblMensaje.Visible = False
            Case enuEstadoOperacion.gRegistroRepetido
                lblMensaje.Visible = True
                lblMensaje.Text = "Registro Repetido"
            Case enuEstadoOperacion.gRegistroVacio
                lblMensaje.Visible = True
                lblMensaje.Text = "Registro Vacio"
            Case Else
                lblMensaje.Text = ""
        End Select
        ' The output is closed on every path that opened it, so the next click can reopen it for
        ' append.
        FileClose(intFichero)

        pgbActividad.Visible = False
        tmrActividad.Enabled = False

        cmdBuscarSecuencia.Enabled = True
        cmdBuscarSecuencia.Focus()
        ' This runs after FileClose, so the .DAT is no longer held open. A check that reached the
        ' end without ever stopping found the file already in sequence, so the copies just made
        ' are deleted. blnRetorno is Static and is never reset, so a single stop anywhere keeps
        ' them.
        If _enuEstadoOperacion = enuEstadoOperacion.gFinalizado And Not blnRetorno Then
            System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                             _strFicheroDestino + ".BUF")
            System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos + "\" + _
                             _strFicheroDestino + ".DAT")
        End If

        ' Returning to gNoOperacion makes any later click start again from the first record with a
        ' new output file.
        If _enuEstadoOperacion = enuEstadoOperacion.gFinalizado Then
            _enuEstadoOperacion = enuEstadoOperacion.gNoOperacion
        End If

    End Sub

    ''' <summary>
    ''' Reads forward from the reader's position for the first record whose date equals the picker's
    ''' day plus the typed hour, minute and second; the picker's own time is ignored. The current
    ''' column is saved first, and navigation stays locked while the loop runs.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        '-------------------------------------------------------
        ' Procedimiento: cmdBuscar_Click
        ' Descripción:   Evento activado con el botón de Buscar
        '-------------------------------------------------------

        Dim dtmFechaOriginal As DateTime
        Dim clsError As V15_LibClasesVB.clsError
        Dim frmError As V15_LibClasesVB.frmError
        Dim frmMensaje As V15_LibClasesVB.frmMensaje

        ' An out-of-range value such as minute 60 converts through CInt but makes the DateTime
        ' constructor throw, before anything is saved or locked.
        dtmFechaOriginal = New DateTime(dtpFechaInicio.Value.Year, dtpFechaInicio.Value.Month, _
                                        dtpFechaInicio.Value.Day, CInt(txtHora.Text), CInt(txtMinutos.Text), _
                                        CInt(txtSegundos.Text))

        clsError = New V15_LibClasesVB.clsError

        _clsRecorreBuffer.subFijoEscribeRegistro(clsError, _lngNumeroRegistro, _
                                                  strColocaGridLinea(CONST_REGISTROS_COLUMNA_DATO_ACTUAL))


        cmdPrincipio.Enabled = False
        cmdAtras.Enabled = False
        cmdDelante.Enabled = False
        dtpFechaInicio.Enabled = False
        txtHora.Enabled = False
        txtMinutos.Enabled = False
        txtSegundos.Enabled = False
        cmdBuscar.Enabled = False
        AxF1Book.Enabled = False
        cmdSalir.Enabled = False
        pgbActividad.Visible = True
        tmrActividad.Enabled = True

        Do
            ' At the end of the buffer the date was not found from here on; the user is told and
            ' the view returns to record 0.
            If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
                pgbActividad.Visible = False
                tmrActividad.Enabled = False
                frmMensaje = New V15_LibClasesVB.frmMensaje("Atención", "No se ha encontrado la muestra", _
                                                            V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
                frmMensaje.ShowDialog()
                Call subBusquedaRegistroInicial(clsError)
                Exit Do
            End If
            _clsRecorreBuffer.subLeeDatoBuffer(clsError, _udtDatoBuffer)

            If _udtDatoBuffer.dtmFecha = dtmFechaOriginal Then
                Call subColocaRegistroGrid(CONST_REGISTROS_COLUMNA_DATO_ACTUAL, _udtDatoBuffer)
                ' _lngNumeroRegistro rises by one for each record read, both here and after a
                ' miss, so it moves with the reader one record per enuMuestraSiguiente. Example:
                ' starting at index 0 and matching on the fifth read gives index 5.
                _lngNumeroRegistro += 1
                Call subColocaRegistrosAnteriores(clsError)
                'Dimensionamos el ancho de la columna
                AxF1Book.SetColWidthAuto(V15_LibClasesVB.clsConstantes.enuColumnasExcel.FECHA, 1, _
                                         AxF1Book.MaxRow, AxF1Book.MaxCol, True)

                'Posicionamos el cursor
                AxF1Book.SetActiveCell(CONST_REGISTROS_FILA_FECHA + 1, _
                                       CONST_REGISTROS_COLUMNA_DATO_ACTUAL)
                Exit Do
            ElseIf clsError.proHayErrores Then
                ' A reader error ends the loop without a match; it is shown after the controls are
                ' enabled again.
                Exit Do
            End If

            _lngNumeroRegistro += 1

            System.Windows.Forms.Application.DoEvents()
        Loop

        ' Controls come back on every exit from the loop: found, not found or failed.
        cmdPrincipio.Enabled = True
        cmdAtras.Enabled = True
        cmdDelante.Enabled = True
        dtpFechaInicio.Enabled = True
        txtHora.Enabled = True
        txtMinutos.Enabled = True
        txtSegundos.Enabled = True
        cmdBuscar.Enabled = True
        AxF1Book.Enabled = True
        cmdSalir.Enabled = True
        pgbActividad.Visible = False
        tmrActividad.Enabled = False

        'Si hubiera algún error lo visualizamos en pantalla
        If clsError.proHayErrores Then
            frmError = New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_3, clsError)
        End If

    End Sub

#End Region

#Region "Declaraciones privadas"

    ''' <summary>
    ''' States of the sequence check kept in _enuEstadoOperacion between clicks. gNoOperacion means
    ''' idle or resuming normally, and gRegistroRepetido and gRegistroVacio are the two kinds of
    ''' stop. gFinalizado marks the end of the buffer, and cmdBuscarSecuencia_Click turns it back
    ''' into gNoOperacion before returning.
    ''' </summary>
    Public Enum enuEstadoOperacion
        gFinalizado
        gRegistroRepetido
        gRegistroVacio
        gIniciado
        gNoOperacion
    End Enum

#End Region

End Class
