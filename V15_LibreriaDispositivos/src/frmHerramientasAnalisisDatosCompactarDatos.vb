' Compacts a recorded .BUF/.DAT pair into a coarser file by grouping its samples into fixed
' periods of minutes. The constructor stores the file descriptor, fixes the analog operation at
' mean and the digital one at sum, and fills the form. The compact button counts the .DAT lines to
' size the progress bar, walks the samples through clsRecorreBuffer, and writes one summed or
' averaged record per period to a new .DAT. On success the source .BUF is copied beside the output
' and two date entries in the copy are rewritten; on failure both output files are deleted.
#Region " Importar librerias. "
Imports V15_LibClasesC
Imports V15_LibClasesVB
Imports V15_LibDispositivosC
Imports System.IO
#End Region

Public Class frmHerramientasAnalisisDatosCompactarDatos

#Region " Variables. "

    '   Control de errores.
    '-----------------------
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"

    '   Constantes.
    '----------------
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHerAnaDatComDat"
    ''' <summary>
    ''' Title passed to frmError for every error this form reports, both for a rejected
    ''' instantaneous buffer and for failures during compaction.
    ''' </summary>
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en la ejecución"

    '**************************
    Const CONST_EXTENSION_FICHERO_TEMPORAL As String = "_TMP_COM"

    '   Fichero en curso.
    '---------------------
    Private _clsHerramientasFicheroDatos As clsHerramientasFicheroDatos

    '   Operaciones.
    '----------------
    Public Enum enuOperaciones As Integer
        gSuma
        gMedia
    End Enum

    ''' <summary>
    ''' Chooses how the compaction loop combines digital channel values within a period; the digital
    ''' combo's initial selection is matched to it.
    ''' </summary>
    Private _enuOperacionDigital As enuOperaciones
    ''' <summary>
    ''' Same role as the digital field but for analog channels.
    ''' </summary>
    Private _enuOperacionAnalogica As enuOperaciones

#End Region


#Region " Métodos Generales del formulario. "

    Public Sub New(ByRef clsError As clsError, ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos)
        MyBase.New()

        'Inicializar.
        '-------------
        Call Me.InitializeComponent()

        'Invocaciones despues del constructor
        '------------------------------------
        Call subInvocacionDespuesConstructor(clsError, clsHerramientasFicheroDatos)

    End Sub

#End Region

#Region " Métodos generales del Formulario. "

    ''' <summary>
    ''' Must run after InitializeComponent, because it fills and selects the combos and writes into
    ''' labels and text boxes that the designer creates.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError, ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos)
        '---------------------------------------------------------------------------------------------------------------
        'Procedimiento:
        '---------------------------------------------------------------------------------------------------------------
        'Realizar aquí todas las invocaciones de procedimientos que son necesarias para que el formulario
        'quede operativo.
        '---------------------------------------------------------------------------------------------------------------

        _clsHerramientasFicheroDatos = clsHerramientasFicheroDatos


        Me._enuOperacionAnalogica = enuOperaciones.gMedia
        Me._enuOperacionDigital = enuOperaciones.gSuma


        'Mostrar las operaciones.
        '--------------------------
        Me.cboOperacionesDigitales.Items.Clear()
        Me.cboOperacionesDigitales.Items.Add("[00] Suma")
        Me.cboOperacionesDigitales.Items.Add("[01] Media")

        Me.cboOperacionesAnalogicas.Items.Clear()
        Me.cboOperacionesAnalogicas.Items.Add("[00] Suma")
        Me.cboOperacionesAnalogicas.Items.Add("[01] Media")

        ' Selects each item in turn until the two-digit code inside the brackets equals the enum
        ' value. For gSuma (0), "[00] Suma".Substring(1, 2) gives "00", which converts to 0 and
        ' stops at index 0. For gMedia (1), the loop stops at index 1.
        For intPos As Integer = 0 To cboOperacionesDigitales.Items.Count - 1
            cboOperacionesDigitales.SelectedIndex = intPos
            If CInt(Me.cboOperacionesDigitales.Text.Substring(1, 2)) = Me._enuOperacionDigital Then
                Exit For
            End If
        Next


        For intPos As Integer = 0 To cboOperacionesAnalogicas.Items.Count - 1
            cboOperacionesAnalogicas.SelectedIndex = intPos
            If CInt(Me.cboOperacionesAnalogicas.Text.Substring(1, 2)) = Me._enuOperacionAnalogica Then
                Exit For
            End If
        Next


        Me.Text = "Compactar el fichero: " & Me._clsHerramientasFicheroDatos.proFichero

        ' Keeps the source name without ".BUF"; the success path appends ".BUF" again to rebuild
        ' the source path for the copy.
        Me.lblOrigenFichero.Text = Me._clsHerramientasFicheroDatos.proFichero.Replace(".BUF", "")
        ' Default output base name, for example "ENSAYO" becomes "ENSAYO_TMP_COM"; ".DAT" and
        ' ".BUF" are appended later.
        Me.txtSalidaFichero.Text = Me.lblOrigenFichero.Text & CONST_EXTENSION_FICHERO_TEMPORAL
        ' Default period in minutes. It is read with CInt at the start of each period, so text
        ' that is not a number throws inside the Try and is reported as an error.
        Me.txtSalidaPeriodo.Text = "10"

        Me.pgbActividad.Visible = False
        Me.lblActividad.Visible = False

    End Sub

#End Region


#Region " Procedimientos de la operación. "

    ''' <summary>
    ''' Produces a compacted .DAT whose records each cover one period, then a matching .BUF, using
    ''' the reader only for positioning and decoding.
    ''' </summary>
    Private Sub cmdCompacta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompacta.Click

        '---------------------------------------------------------------------------------------------------------------
        'Genera el fichero histórico a partir de un fichero .BUF
        '---------------------------------------------------------------------------------------------------------------

        'Crear instancia a las clases.
        '------------------------------
        Dim clsError As New clsError

        Dim intIndice As Integer
        Dim intMuestrasPeriodo As Integer 'muestras acumuladas en el periodo
        ' dtmSiguienteMuestra is the end mark of the current period. dtmFinEscritura keeps the
        ' first mark. dtmPeriodoMuestra keeps the last mark after which the accumulator was reset;
        ' if no reset happens, it stays at the DateTime default.
        Dim dtmSiguienteMuestra, dtmPeriodoMuestra, dtmFinEscritura As DateTime

        Dim intFicheroDatos As Integer
        ' Set once the output is open, so the closing tag and FileClose after the Try only touch a
        ' handle that was actually opened.
        Dim blnSalidaAbierta As Boolean 'fichero de salida abierto

        Dim strFichero As String

        ' udtDatInst receives each decoded sample, and udtDatComp accumulates the current period.
        Dim udtDatInst As clsAdquisicion.udtDatoBuffer = New clsAdquisicion.udtDatoBuffer 'Dato instantáneo.
        Dim udtDatComp As clsAdquisicion.udtDatoBuffer = New clsAdquisicion.udtDatoBuffer 'Dato comprimido.


        'Visualizar/Inicializar la actividad del procedimiento.
        '----------------------------------------------------------------
        Me.pgbActividad.Visible = True
        Me.lblActividad.Visible = True
        Me.lblActividad.Text = ""

        '   Abrir el fichero de consulta
        '--------------------------------
        '(se utiliza el clsRecorreBufferEntrada para determinar el periodo, el primer y el último dato del buffer,
        'pero no para realizar la lectura del fichero).

        'Determinar el fichero.
        strFichero = _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero
        ' This first reader only checks the buffer mode and is released right after. A fresh
        ' reader is created inside the Try for the actual pass.
        Dim clsRecorreBufferEntrada As New clsRecorreBuffer(strFichero, clsError, Nothing)

        'Verificar si el origen es una película instantánea.
        '-------------------------------------------------------------------------------------------
        If clsRecorreBufferEntrada.proModo = clsAdquisicion.enuModo.gInstantaneo Then
            ' Instantaneous buffers are rejected before any file is opened or any control is
            ' locked.
            clsError.subAnadeMensaje("No es posible utilizar esta Herramienta para los buffer instantáneos")
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERR_1, clsError)

        Else

            'Liberar imágenes.
            '-------------------
            clsRecorreBufferEntrada.subLibera()

            'Bloquear algunos controles.
            '-------------------------------
            Me.cboOperacionesAnalogicas.Enabled = False
            ' Locking the inputs keeps the period and the output name fixed while the loop rereads
            ' them.
            Me.cboOperacionesDigitales.Enabled = False
            Me.txtSalidaFichero.Enabled = False
            Me.txtSalidaPeriodo.Enabled = False

            Me.cmdCancelar.Enabled = False
            Me.cmdCompacta.Enabled = False

            Try

                'Dos bucles.
                '-----------
                pgbActividad.Value = 0
                Dim intNumeroLineas As Integer = 0
                ' The first pass only counts lines of the .DAT that pairs with the .BUF, so the
                ' progress bar has a maximum; the lines themselves are discarded.
                intFicheroDatos = FreeFile()
                Dim strLinea As String
                FileOpen(intFicheroDatos, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"), OpenMode.Input)
                Do While Not EOF(intFicheroDatos)
                    strLinea = LineInput(intFicheroDatos)
                    Application.DoEvents()
                    intNumeroLineas += 1
                Loop
                FileClose(intFicheroDatos)
                pgbActividad.Maximum = intNumeroLineas
                pgbActividad.Minimum = 0


                ' A new reader is needed because the one used for the mode check was released.
                clsRecorreBufferEntrada = New clsRecorreBuffer(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero, clsError, Nothing)


                udtDatInst.subReserva(clsRecorreBufferEntrada.proNumeroEntradasAnalogicas, clsRecorreBufferEntrada.proNumeroEntradasDigitales)
                udtDatComp.subReserva(clsRecorreBufferEntrada.proNumeroEntradasAnalogicas, clsRecorreBufferEntrada.proNumeroEntradasDigitales)

                'Borrar el fichero salida.
                '---------------------------
                intFicheroDatos = FreeFile()
                ' OpenMode.Output creates or truncates the output .DAT. The handle number is
                ' reused from the closed counting pass.
                FileOpen(intFicheroDatos, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".DAT", OpenMode.Output)
                blnSalidaAbierta = True
                PrintLine(intFicheroDatos, "[Datos]")


                'Recuperar valores.
                '--------------------
                clsRecorreBufferEntrada.enuDemaFijaIniciofichero(clsError)
                ' Positions the reader at the start of the file and advances to the first sample,
                ' which the following read decodes into udtDatInst.
                clsRecorreBufferEntrada.enuMuestraSiguiente(clsError)

                'Calcular la marca del primer periodo.
                '---------------------------------------
                dtmSiguienteMuestra = DateAdd(DateInterval.Minute, CInt(Me.txtSalidaPeriodo.Text), clsRecorreBufferEntrada.proDemaFechaPrimerDato)
                dtmFinEscritura = dtmSiguienteMuestra

                'Poner a cero los datos.
                '-----------------------------
                clsRecorreBufferEntrada.subLeeDatoBuffer(clsError, udtDatInst)
                ' Calling subReserva again is what empties the accumulator before the first
                ' period, as it does after each written record.
                udtDatComp.subReserva(clsRecorreBufferEntrada.proNumeroEntradasAnalogicas, clsRecorreBufferEntrada.proNumeroEntradasDigitales)

                Do

                    ' Counts the samples in the current period, including the one that reaches the
                    ' mark. This count is the divisor for the mean.
                    intMuestrasPeriodo += 1
                    Select Case Me._enuOperacionAnalogica
                        ' A mean adds up the period like a sum and is divided by the sample count
                        ' when the record is written: samples 4, 8, 12 give 8.
                        Case enuOperaciones.gMedia
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasAnalogicas - 1
                                udtDatComp.sngValores(intIndice) = udtDatInst.sngValores(intIndice) + udtDatComp.sngValores(intIndice)
                            Next

                        Case enuOperaciones.gSuma
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasAnalogicas - 1
                                udtDatComp.sngValores(intIndice) = udtDatInst.sngValores(intIndice) + udtDatComp.sngValores(intIndice)
                            Next
                    End Select

                    ' Digital channels follow the same pattern as analog ones: sum and mean both
                    ' accumulate here, and only the mean is divided when the record is written.
                    Select Case Me._enuOperacionDigital
                        Case enuOperaciones.gMedia
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasDigitales - 1
                                udtDatComp.shtValores(intIndice) = udtDatInst.shtValores(intIndice) + udtDatComp.shtValores(intIndice)
                            Next

                        Case enuOperaciones.gSuma
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasDigitales - 1
                                udtDatComp.shtValores(intIndice) = udtDatInst.shtValores(intIndice) + udtDatComp.shtValores(intIndice)
                            Next
                    End Select


                    '   Verificar si hay que tomar muestra.
                    '---------------------------------------
                    If udtDatInst.dtmFecha >= dtmSiguienteMuestra Then
                        udtDatComp.dtmFecha = dtmSiguienteMuestra
                        ' The record is stamped with the mark itself, not with the sample's own
                        ' time. The division happens only on the write branch, so the running sum
                        ' stays intact until then.
                        If Me._enuOperacionAnalogica = enuOperaciones.gMedia Then
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasAnalogicas - 1
                                udtDatComp.sngValores(intIndice) /= intMuestrasPeriodo
                            Next
                        End If
                        If Me._enuOperacionDigital = enuOperaciones.gMedia Then
                            For intIndice = 0 To clsRecorreBufferEntrada.proNumeroEntradasDigitales - 1
                                udtDatComp.shtValores(intIndice) /= intMuestrasPeriodo
                            Next
                        End If

                        '  Escribir el valor.
                        '----------------------------------------------
                        PrintLine(intFicheroDatos, clsRecorreBufferEntrada.strEscribeDatoBufferCadena(clsError, udtDatComp, clsAdquisicion.enuModo.gDemanda))

                    End If

                    '   Verificar si hemos llegado al final del buffer.
                    '---------------------------------------------------
                    If clsRecorreBufferEntrada.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
                        ' Reaching the end exits before the reset. Samples after the last written
                        ' mark that do not reach the next mark therefore produce no record.
                        Exit Do
                    Else
                        ' udtDatInst still holds the sample just handled, so this is true exactly
                        ' when a record was written above. The accumulator is emptied for the next
                        ' sample and the mark advances by one period only. After a gap longer than
                        ' a period, consecutive samples each write a record until the mark catches
                        ' up.
                        If udtDatInst.dtmFecha >= dtmSiguienteMuestra Then

                            '   Poner a cero los datos.
                            '-----------------------------
                            udtDatComp.subReserva(clsRecorreBufferEntrada.proNumeroEntradasAnalogicas, clsRecorreBufferEntrada.proNumeroEntradasDigitales)
                            intMuestrasPeriodo = 0
                            ' Records the mark just closed. After the loop, this value becomes the
                            ' end-of-recording entry of the output .BUF.
                            dtmPeriodoMuestra = dtmSiguienteMuestra
                            dtmSiguienteMuestra = DateAdd(DateInterval.Minute, CInt(Me.txtSalidaPeriodo.Text), dtmSiguienteMuestra)

                        End If
                    End If

                    '   Leer el siguiente valor.
                    '------------------------------
                    clsRecorreBufferEntrada.subLeeDatoBuffer(clsError, udtDatInst)
                    Application.DoEvents()

                    ' A read error stops the loop; it is reported and the output is deleted after
                    ' the Try.
                    If clsError.proHayErrores Then Exit Do

                    pgbActividad.PerformStep()
                    ' Percentage of the counted lines, for example a value of 250 against a
                    ' maximum of 1000 shows "25%".
                    lblActividad.Text = CDbl(pgbActividad.Value / pgbActividad.Maximum * 100).ToString("0") & "%"

                Loop

                clsRecorreBufferEntrada.subLibera()

                udtDatInst.subLibera()
                udtDatComp.subLibera()


            Catch ex As Exception
                clsError.subAnadeMensaje(ex)
                clsRecorreBufferEntrada.subLibera() 'el lector se suelta también tras un error
            End Try

            ' The closing tag is written on both success and failure so the file is closed in
            ' every case; on failure it is then deleted.
            If blnSalidaAbierta Then PrintLine(intFicheroDatos, "[/Datos]")
            If blnSalidaAbierta Then FileClose(intFicheroDatos)

            'Salir.
            '-------
            Me.pgbActividad.Visible = False
            Me.lblActividad.Visible = False

            If clsError.proHayErrores Then
                Dim frmError As New frmError
                Call frmError.enuMuestraError(CONST_ERR_1, clsError)

                ' On error, both the partial .DAT and any .BUF with the output name are removed,
                ' so no half-written pair remains.
                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".DAT") Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".DAT")
                End If

                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".BUF") Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".BUF")
                End If

            Else

                Dim frmMensaje As New V15_LibClasesVB.frmMensaje("Atención", "La compactación se ha realizado con éxito", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
                frmMensaje.ShowDialog()

                'Copiar el fichero .BUF
                If System.IO.File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".BUF") Then
                    System.IO.File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".BUF")
                End If
                System.IO.File.Copy(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.lblOrigenFichero.Text & ".BUF", _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & txtSalidaFichero.Text & ".BUF")

                ' Builds a year_month_day_hour_minute_second string with zero padding, for example
                ' month 3 becomes "03". It is filled from the first period mark.
                strFichero = dtmFinEscritura.Year.ToString("0000") & "_"
                strFichero &= dtmFinEscritura.Month.ToString("00") & "_"
                strFichero &= dtmFinEscritura.Day.ToString("00") & "_"
                strFichero &= dtmFinEscritura.Hour.ToString("00") & "_"
                strFichero &= dtmFinEscritura.Minute.ToString("00") & "_"
                strFichero &= dtmFinEscritura.Second.ToString("00")
                ' Written into the copied .BUF as an INI entry, section General, key Fecha. The
                ' source .BUF is left unchanged.
                V15_LibClasesVB.modModuloGeneral.blnEscribeParametroFicheroINI("General", "Fecha", _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtSalidaFichero.Text & ".BUF", strFichero)

                ' Same format, this time filled from dtmPeriodoMuestra, and stored under Datos
                ' Finales / Fin Grabación.
                strFichero = dtmPeriodoMuestra.Year.ToString("0000") & "_"
                strFichero &= dtmPeriodoMuestra.Month.ToString("00") & "_"
                strFichero &= dtmPeriodoMuestra.Day.ToString("00") & "_"
                strFichero &= dtmPeriodoMuestra.Hour.ToString("00") & "_"
                strFichero &= dtmPeriodoMuestra.Minute.ToString("00") & "_"
                strFichero &= dtmPeriodoMuestra.Second.ToString("00")
                V15_LibClasesVB.modModuloGeneral.blnEscribeParametroFicheroINI("Datos Finales", "Fin Grabación", _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtSalidaFichero.Text & ".BUF", strFichero)

            End If


            'Desbloquear controles.
            '-------------------------------
            Me.cboOperacionesAnalogicas.Enabled = True
            Me.cboOperacionesDigitales.Enabled = True
            Me.txtSalidaFichero.Enabled = True
            Me.txtSalidaPeriodo.Enabled = True
            Me.cmdCancelar.Enabled = True
            Me.cmdCompacta.Enabled = True

        End If

    End Sub

#End Region


End Class
