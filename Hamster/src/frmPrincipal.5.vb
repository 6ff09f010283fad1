' Loads and saves the display settings of the main form in a versioned INI file in the platform
' data directory, and resets and repaints the per-cage charts. subVisualizaLeeArchivoConfiguracion
' reads the file into form fields and into the two-entry per-cage array. subVisualizaFinaliza
' writes the same fields back under the same sections and keys, but only when proGuardaDatos is
' true. On a version mismatch the reader loads nothing and sets proGuardaDatos, so the next
' finalize rewrites the file from the values the fields already hold. subVisualizaInicia resets
' the four charts to a start date, and the two refresh routines repaint page 0 or page 1 of the
' page group.
Imports V15_LibClasesVB

Partial Public Class frmPrincipal
  Inherits System.Windows.Forms.Form

#Region " Declaraciones "


#End Region

#Region " Declaraciones Visualización "


#End Region

#Region " Declaraciones Adquisición y Visualización "

#End Region

#Region " Procedimientos de Visualización "

#Region " Sistema "

  ''' <summary>
  ''' Reads every display setting from the INI file, but only when the file's version key equals
  ''' CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION; otherwise it reports the mismatch and leaves
  ''' the fields untouched.
  ''' </summary>
  Private Sub subVisualizaLeeArchivoConfiguracion()

    'Para realizar la visualización
    'hay que decidir dónde se coloca el archivo Hamster.ini

    Dim clsError As V15_LibClasesVB.clsError
    Dim frmError As V15_LibClasesVB.frmError
    Dim strFicheroConfiguracion As String

    ' The file name carries the version constant as a prefix, so changing the constant also
    ' changes which file is opened; this path must stay identical to the one built in
    ' subVisualizaFinaliza.
    strFicheroConfiguracion = modDeclaracionesPlataforma.gstrDirectorioDatos & "\" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION & "-Hamster.ini"

    clsError = New V15_LibClasesVB.clsError
    frmError = New V15_LibClasesVB.frmError

    ' On a mismatch none of the assignments below run, so the fields keep their current values,
    ' and those are what subVisualizaFinaliza writes out as the new file.
    If fntLeeParametroFicheroINI("General", "versión", strFicheroConfiguracion) <> CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION Then
      clsError.subAnadeMensaje("Versión no válida del archivo de Configuracion")
      clsError.subAnadeMensaje("Se genera un fichero por nuevo fichero por defecto")
      frmError.enuMuestraError("frmPrin subVisualizaLeeArchivoConfiguracion", clsError)
      ' a la salida se escribe el fichero con los valores por defecto
      proGuardaDatos = True

    Else

      ' The returned text is converted implicitly; booleans are written as CInt values, so "-1"
      ' comes back as True and "0" as False.
      proAutoIniciado = fntLeeParametroFicheroINI("Visualiza-General", "Auto Iniciado", strFicheroConfiguracion)
      proGuardaDatos = fntLeeParametroFicheroINI("Visualiza-General", "Guarda Configuración", strFicheroConfiguracion)

      ' Enumerations are stored as their integer value; the writer documents Nivel Log as 0 for
      ' none up to 3 for the highest level.
      _enuNivelLog = fntLeeParametroFicheroINI("Visualiza-General", "Nivel Log", strFicheroConfiguracion)

      _enuVisualizaJaulaEstado = fntLeeParametroFicheroINI("Visualiza-General", "Jaula Estado", strFicheroConfiguracion)
      Me.proFondo = fntLeeParametroFicheroINI("Visualiza-General", "Fondo", strFicheroConfiguracion)

      ' CInt turns the text into a number; text that is not numeric raises a conversion exception,
      ' since nothing here catches it.
      _shtVisualizaContadoresNumeroUnidades = CInt(fntLeeParametroFicheroINI("Visualiza-General", "Contador Numero Unidades", strFicheroConfiguracion))
      _shtVisualizaSenalesNumeroUnidades = CInt(fntLeeParametroFicheroINI("Visualiza-General", "Señales Numero Unidades", strFicheroConfiguracion))
      _shtVisualizaSenalesGridEjeY = CInt(fntLeeParametroFicheroINI("Visualiza-General", "Señales Grid EjeY", strFicheroConfiguracion))
      _shtVisualizaSenalesZoomEjeY = CInt(fntLeeParametroFicheroINI("Visualiza-General", "Señales Zoom EjeY", strFicheroConfiguracion))

      _blnVisualizaTrazosComidaVisible = fntLeeParametroFicheroINI("Visualiza-General", "Contador Comida Visible", strFicheroConfiguracion)
      _blnVisualizaTrazosRuedaVisible = fntLeeParametroFicheroINI("Visualiza-General", "Contador Rueda Visible", strFicheroConfiguracion)
      _blnVisualizaTrazosBebidaVisible = fntLeeParametroFicheroINI("Visualiza-General", "Contador Bebida Visible", strFicheroConfiguracion)
      _blnVisualizaTrazosTemperaturaVisible = fntLeeParametroFicheroINI("Visualiza-General", "Valores Temperatura Visible", strFicheroConfiguracion)
      _blnVisualizaTrazosLuzVisible = fntLeeParametroFicheroINI("Visualiza-General", "Valores Luz Visible", strFicheroConfiguracion)
      _blnVisualizaTrazosHumedadVisible = fntLeeParametroFicheroINI("Visualiza-General", "Valores Humedad Visible", strFicheroConfiguracion)

      _blnVisualizaCursorVisible = fntLeeParametroFicheroINI("Visualiza-General", "Cursor Visible", strFicheroConfiguracion)
      _blnVisualizaZoomVisible = fntLeeParametroFicheroINI("Visualiza-General", "Zoom Visible", strFicheroConfiguracion)

      _sngVisualizaContadoresEjeYMinimo = fntLeeParametroFicheroINI("Visualiza-General", "Contador Valor Mínimo Eje Y", strFicheroConfiguracion)
      _sngVisualizaContadoresEjeYMaximo = fntLeeParametroFicheroINI("Visualiza-General", "Contador Valor Máximo Eje Y", strFicheroConfiguracion)

      ' The acquisition object takes the log level just read, so both use the same level; this
      ' only happens when the version matches.
      _clsAdquisicion.proNivelLog = _enuNivelLog

      ' Colours are stored as the signed 32-bit value from ToArgb in subVisualizaFinaliza, so
      ' FromArgb rebuilds the same colour including alpha; for example, opaque red is stored as
      ' -65536.
      _udtVisualizaJaulaDatos(0).cContadorComidaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Contador Comida Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(0).cContadorRuedaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Contador Rueda Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(0).cContadorBebidaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Contador Bebida Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(0).cTemperaturaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Temperatura Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(0).cLuzColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Luz Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(0).cHumedadColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula1", "Humedad Color", strFicheroConfiguracion))


      ' Array index 1 is read from section Visualiza-Jaula2, following the index-plus-one naming
      ' used for both cages.
      _udtVisualizaJaulaDatos(1).cContadorComidaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Contador Comida Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(1).cContadorRuedaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Contador Rueda Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(1).cContadorBebidaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Contador Bebida Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(1).cTemperaturaColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Temperatura Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(1).cLuzColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Luz Color", strFicheroConfiguracion))
      _udtVisualizaJaulaDatos(1).cHumedadColor = Color.FromArgb(fntLeeParametroFicheroINI("Visualiza-Jaula2", "Humedad Color", strFicheroConfiguracion))

      ' canales de cada jaula (los escribe subVisualizaFinaliza)
      For intJaula As Integer = 0 To 1
        ' The section name is built as "Visualiza-Jaula" plus intJaula + 1, giving Jaula1 for
        ' index 0 and Jaula2 for index 1, the same sections the colour lines use.
        With _udtVisualizaJaulaDatos(intJaula)
          ' CShort limits each channel to -32768..32767; a larger number in the file raises an
          ' overflow exception.
          .shtContadorComidaCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Contador Comida Canal", strFicheroConfiguracion))
          .shtContadorRuedaCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Contador Rueda Canal", strFicheroConfiguracion))
          .shtContadorBebidaCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Contador Bebida Canal", strFicheroConfiguracion))
          .shtTemperaturaCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Temperatura Canal", strFicheroConfiguracion))
          .shtLuzCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Luz Canal", strFicheroConfiguracion))
          .shtHumedadCanal = CShort(fntLeeParametroFicheroINI("Visualiza-Jaula" & (intJaula + 1), "Humedad Canal", strFicheroConfiguracion))
        End With
      Next

      ' Any messages collected are shown under the same source label as the version-mismatch path.
      If clsError.proHayErrores = True Then
        frmError.enuMuestraError("frmPrin subVisualizaLeeArchivoConfiguracion", clsError)
      End If
    End If

  End Sub

  ''' <summary>
  ''' Repaints page 0 of the page group; both the group and the page are checked for Nothing, so
  ''' calling this before the charts exist does nothing.
  ''' </summary>
  Private Sub subVisualizaRefrescoGraficosContadores(ByRef clsError As V15_LibClasesVB.clsError)
    If Not IsNothing(_clsVisualizaGraficoPaginaGrupo) Then
      If Not IsNothing(_clsVisualizaGraficoPaginaGrupo.proPagina(0)) Then

        'Si esta minimizado no refresca
        If Me.WindowState = FormWindowState.Minimized Then Return
        ' Problems during painting are added to the caller's clsError rather than shown here.
        _clsVisualizaGraficoPaginaGrupo.proPagina(0).subPintadoActualiza(clsError)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Same as the counter refresh but for page 1 of the group, with the same Nothing and minimized
  ''' checks.
  ''' </summary>
  Private Sub subVisualizaRefrescoGraficosSenales(ByRef clsError As V15_LibClasesVB.clsError)
    If Not IsNothing(_clsVisualizaGraficoPaginaGrupo) Then
      If Not IsNothing(_clsVisualizaGraficoPaginaGrupo.proPagina(1)) Then

        'Si esta minimizado no refresca
        If Me.WindowState = FormWindowState.Minimized Then Return
        _clsVisualizaGraficoPaginaGrupo.proPagina(1).subPintadoActualiza(clsError)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Turns live data on or off for all four charts based on the current device type, then gives
  ''' each chart a fresh time origin at the date of dtmFechaInicial, clears its buffer and repaints
  ''' it.
  ''' </summary>
  Private Sub subVisualizaInicia(ByRef clsError As V15_LibClasesVB.clsError, _
                                 ByVal dtmFechaInicial As DateTime)

    ' The device currently selected in _clsAdquisicion decides the mode: type gGrabacion turns off
    ' instantaneous data on all four charts, and any other type turns it on.
    If _clsAdquisicion.proDispositivoActual.proTipo = V15_LibreriaDispositivos.clsDispositivo.enuTipo.gGrabacion Then
      'Aqui no es posible visualizar en tiempo real
      _clsVisualizaJaulaGraficoContadores(0).proDatosInstantaneosActivo = False
      _clsVisualizaJaulaGraficoContadores(1).proDatosInstantaneosActivo = False

      _clsVisualizaJaulaGraficoSenales(0).proDatosInstantaneosActivo = False
      _clsVisualizaJaulaGraficoSenales(1).proDatosInstantaneosActivo = False

    Else
      '*******************************************************************
      'Aqui si que es posible visualizar en tiempo real
      _clsVisualizaJaulaGraficoContadores(0).proDatosInstantaneosActivo = True
      _clsVisualizaJaulaGraficoContadores(1).proDatosInstantaneosActivo = True

      _clsVisualizaJaulaGraficoSenales(0).proDatosInstantaneosActivo = True
      _clsVisualizaJaulaGraficoSenales(1).proDatosInstantaneosActivo = True


    End If

    '*******************************************************************
    'Durante varios minutos, se visualizan varias grafica y aunque se este adquiriendo
    'de manera permanente que los datos no se salgan de la grafica, la referencia
    'a horas, minutos, segundos y milisegundos se pierde, y sin esta referencia el clip no funciona

    '*******************************************************************
    'Se reestablece a cero: estados del reloj (las unidades del grafico
    'se cuentan en milisegundos desde el comienzo del dia actual/inicial

    'una vez reinicializados los relojes en cero, es hora de inicializar las fechas
    'de cada grafica nuevamente, dado que es posible que para las visualizaciones permanentes
    'el dia haya cambiado, se les pone la fecha en la que se solicita el inicio.


    _clsVisualizaJaulaGraficoContadores(0).proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX) = dtmFechaInicial.Date
    ' Each chart goes through the same three steps in order: set the start date, reset the buffer,
    ' repaint. clsError is passed by reference so every step adds to the caller's error list.
    _clsVisualizaJaulaGraficoContadores(0).subBufferInicializa(clsError)
    _clsVisualizaJaulaGraficoContadores(0).subPintaActualiza(clsError)

    ' .Date drops the time, so a start at 14:30 sets the origin to 00:00 of that day; going by the
    ' comment above, the X axis then counts milliseconds from that midnight, placing 14:30 at
    ' 52,200,000.
    _clsVisualizaJaulaGraficoContadores(1).proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX) = dtmFechaInicial.Date
    _clsVisualizaJaulaGraficoContadores(1).subBufferInicializa(clsError)
    _clsVisualizaJaulaGraficoContadores(1).subPintaActualiza(clsError)

    ' The two signal charts get the same reset as the counter charts, so all four share one origin
    ' date.
    _clsVisualizaJaulaGraficoSenales(0).proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX) = dtmFechaInicial.Date
    _clsVisualizaJaulaGraficoSenales(0).subBufferInicializa(clsError)
    _clsVisualizaJaulaGraficoSenales(0).subPintaActualiza(clsError)
    _clsVisualizaJaulaGraficoSenales(1).proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX) = dtmFechaInicial.Date
    _clsVisualizaJaulaGraficoSenales(1).subBufferInicializa(clsError)
    _clsVisualizaJaulaGraficoSenales(1).subPintaActualiza(clsError)

  End Sub

  ''' <summary>
  ''' Rewrites the whole INI file from the current field values when proGuardaDatos is true; the
  ''' sections and keys match what subVisualizaLeeArchivoConfiguracion reads.
  ''' </summary>
  Private Sub subVisualizaFinaliza()

    Dim clsError As New V15_LibClasesVB.clsError
    Dim intArchivo As Integer
    Dim strFicheroArchivoConfiguracion As String

    strFicheroArchivoConfiguracion = modDeclaracionesPlataforma.gstrDirectorioDatos & "\" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION & "-Hamster.ini"

    ' When saving is off, nothing is written, so the existing file stays as it was and changes
    ' made in this session are not kept.
    If proGuardaDatos = False Then
      'No guardar los datos

    Else

      ' FreeFile returns an unused file number, which FileOpen, PrintLine and FileClose then
      ' share.
      intArchivo = FreeFile()
      ' OpenMode.Output creates the file or truncates an existing one, so every key must be
      ' written below or it is lost.
      FileOpen(intArchivo, strFicheroArchivoConfiguracion, OpenMode.Output)

      '------------------------------------------------
      'Datos Comunes
      '------------------------------------------------
      PrintLine(intArchivo, "[General]")
      ' Writing the current constant makes the next read pass the version check at the top of
      ' subVisualizaLeeArchivoConfiguracion.
      PrintLine(intArchivo, "versión=" & CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION)
      PrintLine(intArchivo, "")
      PrintLine(intArchivo, "[Visualiza-General]")
      ' CInt of a Boolean gives -1 for True and 0 for False; the reader turns "-1" back into True.
      PrintLine(intArchivo, "Guarda Configuración=" & CInt(proGuardaDatos).ToString)
      PrintLine(intArchivo, "Auto Iniciado=" & CInt(proAutoIniciado).ToString)

      PrintLine(intArchivo, "Nivel Log=" & CInt(_enuNivelLog).ToString)
      PrintLine(intArchivo, "## 0-> Ninguno")
      PrintLine(intArchivo, "## 3-> Más alto")

      ' Enumerations are written as integers, matching how the reader assigns them back.
      PrintLine(intArchivo, "Jaula Estado=" & CInt(_enuVisualizaJaulaEstado).ToString)
      PrintLine(intArchivo, "Fondo=" & CInt(Me.proFondo).ToString)

      PrintLine(intArchivo, "Contador Numero Unidades=" & _shtVisualizaContadoresNumeroUnidades.ToString)
      PrintLine(intArchivo, "Señales Numero Unidades=" & _shtVisualizaSenalesNumeroUnidades.ToString)
      PrintLine(intArchivo, "Señales Grid EjeY=" & _shtVisualizaSenalesGridEjeY.ToString)
      PrintLine(intArchivo, "Señales Zoom EjeY=" & _shtVisualizaSenalesZoomEjeY.ToString)

      ' The order here (Bebida before Rueda) differs from the read order; this is harmless because
      ' the reader looks each value up by section and key name.
      PrintLine(intArchivo, "Contador Comida Visible=" & CInt(_blnVisualizaTrazosComidaVisible).ToString)
      PrintLine(intArchivo, "Contador Bebida Visible=" & CInt(_blnVisualizaTrazosBebidaVisible).ToString)
      PrintLine(intArchivo, "Contador Rueda Visible=" & CInt(_blnVisualizaTrazosRuedaVisible).ToString)
      PrintLine(intArchivo, "Valores Temperatura Visible=" & CInt(_blnVisualizaTrazosTemperaturaVisible).ToString)
      PrintLine(intArchivo, "Valores Luz Visible=" & CInt(_blnVisualizaTrazosLuzVisible).ToString)
      PrintLine(intArchivo, "Valores Humedad Visible=" & CInt(_blnVisualizaTrazosHumedadVisible).ToString)

      PrintLine(intArchivo, "Cursor Visible=" & CInt(_blnVisualizaCursorVisible).ToString)
      PrintLine(intArchivo, "Zoom Visible=" & CInt(_blnVisualizaZoomVisible).ToString)

      PrintLine(intArchivo, "Contador Valor Mínimo Eje Y=" & _sngVisualizaContadoresEjeYMinimo.ToString)
      PrintLine(intArchivo, "Contador Valor Máximo Eje Y=" & _sngVisualizaContadoresEjeYMaximo.ToString)

      '------------------------------------------------
      '------------------------------------------------
      PrintLine(intArchivo, "")
      PrintLine(intArchivo, "[Visualiza-Jaula1]")

      ' ToArgb gives the signed integer that FromArgb in the reader turns back into the same
      ' colour.
      PrintLine(intArchivo, "Contador Comida Color=" & _udtVisualizaJaulaDatos(0).cContadorComidaColor.ToArgb.ToString)
      ' Channels are written right after their colours; the reader picks them up in its per-cage
      ' loop.
      PrintLine(intArchivo, "Contador Comida Canal=" & _udtVisualizaJaulaDatos(0).shtContadorComidaCanal.ToString)
      PrintLine(intArchivo, "Contador Rueda Color=" & _udtVisualizaJaulaDatos(0).cContadorRuedaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Contador Rueda Canal=" & _udtVisualizaJaulaDatos(0).shtContadorRuedaCanal.ToString)
      PrintLine(intArchivo, "Contador Bebida Color=" & _udtVisualizaJaulaDatos(0).cContadorBebidaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Contador Bebida Canal=" & _udtVisualizaJaulaDatos(0).shtContadorBebidaCanal.ToString)

      PrintLine(intArchivo, "Temperatura Color=" & _udtVisualizaJaulaDatos(0).cTemperaturaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Temperatura Canal=" & _udtVisualizaJaulaDatos(0).shtTemperaturaCanal.ToString)
      PrintLine(intArchivo, "Luz Color=" & _udtVisualizaJaulaDatos(0).cLuzColor.ToArgb.ToString)
      PrintLine(intArchivo, "Luz Canal=" & _udtVisualizaJaulaDatos(0).shtLuzCanal.ToString)
      PrintLine(intArchivo, "Humedad Color=" & _udtVisualizaJaulaDatos(0).cHumedadColor.ToArgb.ToString)
      PrintLine(intArchivo, "Humedad Canal=" & _udtVisualizaJaulaDatos(0).shtHumedadCanal.ToString)

      '------------------------------------------------
      '------------------------------------------------
      PrintLine(intArchivo, "")
      ' Array index 1 goes to Visualiza-Jaula2, matching the index-plus-one sections the reader
      ' builds.
      PrintLine(intArchivo, "[Visualiza-Jaula2]")

      PrintLine(intArchivo, "Contador Comida Color=" & _udtVisualizaJaulaDatos(1).cContadorComidaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Contador Comida Canal=" & _udtVisualizaJaulaDatos(1).shtContadorComidaCanal.ToString)
      PrintLine(intArchivo, "Contador Rueda Color=" & _udtVisualizaJaulaDatos(1).cContadorRuedaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Contador Rueda Canal=" & _udtVisualizaJaulaDatos(1).shtContadorRuedaCanal.ToString)
      PrintLine(intArchivo, "Contador Bebida Color=" & _udtVisualizaJaulaDatos(1).cContadorBebidaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Contador Bebida Canal=" & _udtVisualizaJaulaDatos(1).shtContadorBebidaCanal.ToString)

      PrintLine(intArchivo, "Temperatura Color=" & _udtVisualizaJaulaDatos(1).cTemperaturaColor.ToArgb.ToString)
      PrintLine(intArchivo, "Temperatura Canal=" & _udtVisualizaJaulaDatos(1).shtTemperaturaCanal.ToString)
      PrintLine(intArchivo, "Luz Color=" & _udtVisualizaJaulaDatos(1).cLuzColor.ToArgb.ToString)
      PrintLine(intArchivo, "Luz Canal=" & _udtVisualizaJaulaDatos(1).shtLuzCanal.ToString)
      PrintLine(intArchivo, "Humedad Color=" & _udtVisualizaJaulaDatos(1).cHumedadColor.ToArgb.ToString)
      PrintLine(intArchivo, "Humedad Canal=" & _udtVisualizaJaulaDatos(1).shtHumedadCanal.ToString)

      '------------------------------------------------
      '------------------------------------------------
      PrintLine(intArchivo, "")
      ' Closing releases the file number and completes the write.
      FileClose(intArchivo)

      ' Any collected messages are reported under CONST_ERROR_6, using a new error form.
      If clsError.proHayErrores = True Then
        Dim frmError As New V15_LibClasesVB.frmError
        frmError.enuMuestraError(CONST_ERROR_6, clsError)
      End If

    End If

  End Sub

#End Region

#End Region

End Class
