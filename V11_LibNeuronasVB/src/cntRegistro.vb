Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports V15_LibClasesVB
Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Recorder control: plots one input signal against time in a chart and tints lblActividad by the
''' current value. It can collapse to gMarco01 (icon plus indicator) and saves or loads its settings
''' as one INI section.
''' </summary>
Public Class cntRegistro
    Inherits System.Windows.Forms.UserControl

#Region " Definiciones "
    Public Enum enuTipoAccion As Integer
        gModo = 0
        gPropiedades
    End Enum
    '
    ' Identificador del objeto
    Public Enum enuTipoObjeto As Integer
        ''' <summary>
        ''' These values are sent as Int16 in evtCambio, so reordering changes what the receiver
        ''' gets (gRegistro is 2).
        ''' </summary>
        gGenerador = 0
        gAxon
        gRegistro
        gSinapsis
    End Enum

    '
    ' Constantes
    Const CONST_FORMATO_LARGO_MINIMO As Integer = 172
    ''' <summary>
    ''' Minimum full-view height in pixels. OnResize enforces it together with
    ''' CONST_FORMATO_LARGO_MINIMO as the width.
    ''' </summary>
    Const CONST_FORMATO_MINIMO As Integer = 152
    Const CONST_FORMATO_GROSOR_TRAZO As Integer = 1
    Const CONST_FORMATO_EJEX_UNIDADES As Integer = 5
    Const CONST_DEPURACION_DISENO As Integer = 1
    ' Pàso de tiempo en el generador de señales para el tiempo entre muestras
    Const CONST_GENERADOR_PASO_MUESTRAS_SG As Double = 0.0001
    ' Tensión inicial para la tensión
    Const CONST_TENSION_VALOR_INICIAL_ESCALA As Integer = -140

    ' Variables Locales del formato    
    Const CONST_TIPO_OBJETO As Int16 = enuTipoObjeto.gRegistro
#End Region

#Region " Declaraciones "
    ''' <summary>
    ''' shtTipoObjeto is always enuTipoObjeto.gRegistro here, intNumero is the register number, and
    ''' shtTipoAccion is an enuTipoAccion value.
    ''' </summary>
    Public Event evtCambio(ByVal shtTipoObjeto As Int16, ByVal intNumero As Int32, ByVal shtTipoAccion As Int16)
    '
    ' Clases con las imágenes de los objetos
    Private _clsImagenes As V15_LibClasesVB.clsImagenes
    '
    ' Modo icono minimizado
    Dim _blnModoIconoMinimizado As Boolean
    '
    ' Tamaños maximizado
    Dim _intWidthMaximizado As Integer
    Dim _intHeightMaximizado As Integer
    '
    ' Número de registro en vista pública
    Dim _intNumeroRegistro As Integer
    '
    ' Indica si están las propiedades activas
    Dim _blnPropiedadesActivas As Boolean
    '
    ' Unidades
    Dim _sngUnidadInicial As Single
    Dim _sngUnidadFinal As Single = 75 'el eje de tiempos que dibuja subReiniciaControl

    '
    ' Inica si hay que reiniciar el control
    Dim _blnReinicia As Boolean = True
    ' 
    ' Valor del registro: es decir: el impulso a la salida
    Dim _dblSalidaValor As Double
#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Icons are looked up under the process's current directory at construction time. If that
        ' fails, subReiniciaControl can be called again with the right path.
        Call subInvocaDesdeConstructor()

    End Sub

#End Region

#Region " Procedimientos "
    ''' <summary>
    ''' The register number is set before the reset because the chart title is built from it.
    ''' </summary>
    Private Sub subInvocaDesdeConstructor()
        '
        ' Variables
        _intNumeroRegistro = 1
        '
        ' Llamada al método que realmente construye el formato del control
        Call subReiniciaControl(System.IO.Directory.GetCurrentDirectory() & "\Iconos")
    End Sub
    '
    '
    '
    Private Sub subModoMinimizado()
        '
        If _blnModoIconoMinimizado = True Then
            Me.gMarco01.Visible = True
            Me.CntGraficoPagina1.Visible = False
            Me.mnuVistaMinimizada.Checked = True
            Me.gMarco01.Location = New System.Drawing.Point(0, 0)
            ' Setting Height raises OnResize, which calls back here in minimized mode. The second
            ' pass assigns the same sizes, so no further resize follows.
            Me.Height = gMarco01.Height
            Me.Width = Me.gMarco01.Width
        Else
            Me.gMarco01.Visible = False
            Me.CntGraficoPagina1.Location = New System.Drawing.Point(0, 0)
            Me.CntGraficoPagina1.Visible = True
            Me.mnuVistaMinimizada.Checked = False
            ' Each assignment goes through OnResize, which enforces the 172 x 152 minimum and
            ' stretches the chart. A saved size of 0, before the control was ever minimized, ends
            ' up as that minimum.
            Me.Width = _intWidthMaximizado
            Me.Height = _intHeightMaximizado
        End If
    End Sub
    '
    ' 
    '
    Public Sub subReiniciaControl(ByVal strDirectorioArchivos As String)
        '
        ' Variables
        Dim clsError As New V15_LibClasesVB.clsError
        '
        If Not _blnReinicia Then Exit Sub
        '
        ' Clases para obtener los iconos de CRIADA

        Me._clsImagenes = New V15_LibClasesVB.clsImagenes(strDirectorioArchivos, clsError)
        ' The flag stays True while icons cannot be loaded, so a later call, possibly with another
        ' directory, retries. Until then the chart keeps its designer defaults.
        If clsError.proHayErrores Then
            '
            ' Como no se han conseguido los iconos tengo queconsiderar
            ' que no he inicializado
            _blnReinicia = True
            Exit Sub
        Else
            ' Once icons load, every later call returns at the guard above, so the chart format
            ' below is applied only once per control.
            _blnReinicia = False
        End If

        ' Generador (Procedimientos de control)
        Dim clsGraficoGeneradorAudio As V15_LibClasesVB.clsGrafico

        '
        ' Formato Eje X y eje Y
        '
        ' 
        ' LEER DISEÑO == LEER DISEÑO == LEER DISEÑO == LEER DISEÑO
        '   LEER DISEÑO == LEER DISEÑO == LEER DISEÑO = LEER DISEÑO
        '     LEER DISEÑO == LEER DISEÑO == LEER DISEÑO == LEER DISEÑO 
        '
        '
        Me.CntGraficoPagina1.proGrafico(0).proTitulo = "Generador " & _intNumeroRegistro.ToString

        Me.CntGraficoPagina1.proGrafico(0).proTituloTipoLetra = New System.Drawing.Font("Tahoma", 10, System.Drawing.FontStyle.Bold)

        ' EJE X
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False

        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.LightGray

        Me.CntGraficoPagina1.proGrafico(0).proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New System.Drawing.Font("Tahoma", 7)

        Me.CntGraficoPagina1.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = "msg"
        Me.CntGraficoPagina1.proGrafico(0).proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New System.Drawing.Font("Tahoma", 7)

        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
        Me.CntGraficoPagina1.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades

        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = 2
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = CONST_FORMATO_EJEX_UNIDADES
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0

        ' This range only shows until subIniciaSimulacion, which replaces it with
        ' _sngUnidadInicial and _sngUnidadFinal.
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = 75

        ' EJE Y
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False

        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
        Me.CntGraficoPagina1.proGrafico(0).proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

        Me.CntGraficoPagina1.proGrafico(0).proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.LightGray

        Me.CntGraficoPagina1.proGrafico(0).proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New System.Drawing.Font("Tahoma", 7)
        Me.CntGraficoPagina1.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "mV"
        Me.CntGraficoPagina1.proGrafico(0).proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New System.Drawing.Font("Tahoma", 7)

        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = CONST_TENSION_VALOR_INICIAL_ESCALA
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
        '
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = CONST_TENSION_VALOR_INICIAL_ESCALA
        ' The activity colour in subProximoDato measures from CONST_TENSION_VALOR_INICIAL_ESCALA,
        ' so the axis start and that constant must stay equal.
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY) = -15

        ' 
        ' Trazo
        Me.CntGraficoPagina1.proGrafico(0).proCursorActivo = False
        Me.CntGraficoPagina1.proGrafico(0).proBufferMuestrasUnidad = 500
        Me.CntGraficoPagina1.proGrafico(0).proMenuContextualActivo = False
        Me.CntGraficoPagina1.proGrafico(0).proTrazoGrosor(0) = 2
        '
        ' Datos instantáneos
        Me.CntGraficoPagina1.proGrafico(0).proDatosInstantaneosActivo = True
        Me.CntGraficoPagina1.proGrafico(0).proDatosInstantaneosTipoLetra = New System.Drawing.Font("Tahoma", 6, System.Drawing.FontStyle.Bold)
        Me.CntGraficoPagina1.proGrafico(0).proDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gVertical
        Me.CntGraficoPagina1.proGrafico(0).proDatosInstantaneosPosicion = clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorIzquierda
        '
        ' Scroll
        Me.CntGraficoPagina1.proGrafico(0).proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos

        '
        ' 
        ' LEER DISEÑO == LEER DISEÑO == LEER DISEÑO == LEER DISEÑO
        '   LEER DISEÑO == LEER DISEÑO == LEER DISEÑO = LEER DISEÑO
        '     LEER DISEÑO == LEER DISEÑO == LEER DISEÑO == LEER DISEÑO 
        '
        '
        ' FIN APARIENCIA
        '  
        clsGraficoGeneradorAudio = Nothing
        '
        ' Repinto los trazos por si ha cambiado el color
        Me.CntGraficoPagina1.Refresh()
        '
        ' Color del número de generador
        Me.gMarco01.ForeColor = Me.CntGraficoPagina1.proGrafico(0).proTituloColor
        '
        ' Modo Icono Minimizado
        proModoIconoMinimizado = False
        '
        ' Redibujar al ridimensionar
        Me.SetStyle(ControlStyles.ResizeRedraw, "True")

    End Sub
    '
    '
    Public Sub subIniciaSimulacion()
        '
        Dim clsError As New V15_LibClasesVB.clsError

        ' Formatos del control
        ' EJE X
        Me.CntGraficoPagina1.proGrafico(0).proBufferMuestrasUnidad = 1000
        ' Set before subBufferInicializa and subPintaActualiza below, which prepare the buffer and
        ' the background grid from the current axis settings.
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = _sngUnidadInicial
        Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = _sngUnidadFinal

        '
        ' Inicializar buffer
        Me.CntGraficoPagina1.proGrafico(0).subBufferInicializa(clsError)
        '
        ' Dibuja memoria de cuadrícula y ejes en background
        Me.CntGraficoPagina1.proGrafico(0).subPintaActualiza(clsError)
        '
        ' dibujar formato en segundo plano
        Me.CntGraficoPagina1.Refresh()
        '
        ' Valor de salida
        _dblSalidaValor = 0
        '
    End Sub
    '
    '
    '
    Public Sub subProximoDato(ByVal dblTiempoValorActual As Double, ByVal dblValorEntrada As Double)
        '
        Dim clsError As New V15_LibClasesVB.clsError
        '
        ' Gestión de eventos en tiempo de ejecución
        Const CONST_EVENTO_OBJETO_RUNTIME = True
        '
        If Me.DesignMode And CONST_EVENTO_OBJETO_RUNTIME Then Exit Sub
        ' 
        _dblSalidaValor = dblValorEntrada
        ' 
        ' GUARDA VALOR ACTUAL
        '
        '   --- Pintar el tren de pulsos del generador
        ' Trazo por el que se pintará el tren de pulsos
        CntGraficoPagina1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, (dblTiempoValorActual * 1000), _dblSalidaValor)

        ' Actualizo la más fácil y sutil señal indicadora del registro: el SEVO de salida en la dendrita
        ' Grosor real del eje en unidades visibles
        Dim dblGrosorUnidadesReales As Double = Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) * Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesEvIncrementoUnidad(clsGrafico.enuGrupoEjes.gEjesY, 0)
        ' En unidades de color
        Dim intValorColorFondo As Integer
        ' Scales the value into 0..255 from the bottom of the Y axis. For example, if the Y span
        ' works out to 125 mV (-140 to -15), -77.5 mV gives (62.5 / 125) * 255 = 127.5, which CInt
        ' rounds half to even, giving 128. The span must be non-zero, or the division gives
        ' Infinity or NaN and CInt throws OverflowException.
        intValorColorFondo = CInt((_dblSalidaValor - CONST_TENSION_VALOR_INICIAL_ESCALA) / dblGrosorUnidadesReales * 255)
        '
        ' Cambio el color de la señal indicadora de actividad del registro
        If intValorColorFondo < 0 And intValorColorFondo > -255 Then
            ' Readings below the scale start give a negative value. Its magnitude is used as
            ' alpha, so alpha stays within 1..254 as Color.FromArgb requires. FromArgb(alpha,
            ' colour) keeps the trace RGB and changes only the transparency.
            Me.lblActividad.BackColor = System.Drawing.Color.FromArgb(-1 * intValorColorFondo, Me.CntGraficoPagina1.proGrafico(0).proTrazoColor(0))
        End If
        ' Readings inside the axis range map directly to alpha 0..254.
        If intValorColorFondo >= 0 And intValorColorFondo < 255 Then
            Me.lblActividad.BackColor = System.Drawing.Color.FromArgb(intValorColorFondo, Me.CntGraficoPagina1.proGrafico(0).proTrazoColor(0))
        End If
        ' Readings above the axis top saturate at fully opaque.
        If intValorColorFondo > 255 Then
            Me.lblActividad.BackColor = System.Drawing.Color.FromArgb(255, Me.CntGraficoPagina1.proGrafico(0).proTrazoColor(0))
        End If

    End Sub
    '
    ' Actualiza toda la pantalla, buffer, eje, cuadrícula, etc. Mucha CPU
    '
    Public Sub subActualiza()
        '
        Me.CntGraficoPagina1.Refresh()
        '
    End Sub
    '
    ' Muestra el formulario de propiedades
    '
    Public Sub subPropiedades()
        ' 
        ' Formulario de propiedades del objeto
        Dim frmRegistroPropiedades As New frmRegistroPropiedades

        ' LEER Y ESTABLECER PROPIEDADES        
        With frmRegistroPropiedades
            .proColorTrazo = Me.proColorTrazo
            .proEjeXUnidadInicial = _sngUnidadInicial
            .proEjeXUnidadFinal = Me.proEjeXUnidadFinal
            '
            ' Muestra el formulario
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.proColorTrazo = .proColorTrazo
                ' Written to the field only, not through proEjeXUnidadInicial. The chart's X start
                ' changes at the next subIniciaSimulacion, while the end on the next line is
                ' applied at once.
                _sngUnidadInicial = .proEjeXUnidadInicial
                Me.proEjeXUnidadFinal = .proEjeXUnidadFinal
                RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroRegistro, enuTipoAccion.gPropiedades)
            End If
        End With

    End Sub
#End Region

#Region " Funciones "
    '
    ' Graba Información del control a fichero INI
    '
    Public Sub subGrabaDatosFichero(ByVal strFichero As String)
        '
        Dim intFichero As Integer
        '
        ' Obtiene un número libre de fichero
        intFichero = FreeFile()
        ' Abre el fichero INI con los datos de la configuración del emulador
        FileOpen(intFichero, strFichero, OpenMode.Append)
        '
        ' Escritura de los parámetros del control
        '
        PrintLine(intFichero, "[Registro " & Me.proNumeroRegistro.ToString("00") & "]")
        '
        ' Parámetros propios
        PrintLine(intFichero, "Color Trazo=" & Me.proColorTrazo.ToArgb.ToString)
        ' The file was opened for append, so saving the same register twice to one file writes two
        ' [Registro nn] sections. The caller must start from a new or emptied file.
        PrintLine(intFichero, "EjeX Unidad Final=" & Me.proEjeXUnidadFinal.ToString)
        PrintLine(intFichero, "EjeX Marcas=" & Me.proEjeXMarcas.ToString)
        PrintLine(intFichero, "EjeX Unidad Inicial=" & Me.proEjeXUnidadInicial.ToString)

        '
        PrintLine(intFichero, "Modo Icono Minimizado=" & CInt(Me.proModoIconoMinimizado).ToString)
        ' Key names here must match subLeeDatosFichero character for character. "Título" has an
        ' accent and "Titulo Tipo Letra" does not.
        PrintLine(intFichero, "Título=" & Me.proTitulo)
        PrintLine(intFichero, "Titulo Tipo Letra=" & strGeneralTipoLetraTexto(Me.proTituloTipoLetra))
        '
        ' Fila en blanco
        PrintLine(intFichero, "")
        '
        ' Cierra el fichero de INI
        FileClose(intFichero)

    End Sub
    ' 
    ' Lee Información del control de fichero INI
    '
    Public Sub subLeeDatosFichero(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
        ' The section is found by proNumeroRegistro, so the number must be set before loading. For
        ' example, 3 reads [Registro 03], as written by subGrabaDatosFichero.
        Dim strNombreRegistro As String
        '
        ' Lee parámetros generales del control
        strNombreRegistro = "Registro " & Me.proNumeroRegistro.ToString("00")

        ' The first failing key aborts the rest. Properties before it keep the loaded values and
        ' those after keep their current ones. The exception is added to clsError instead of
        ' propagating.
        Try

            ' Lee parámetros propios
            Me.proColorTrazo = Color.FromArgb(fntLeeParametroFicheroINI(strNombreRegistro, "Color Trazo", strFichero))
            ' ToString when saving and CDbl here both use the current culture. A file written
            ' under a comma-decimal culture reads back correctly only under a comma-decimal
            ' culture.
            Me.proEjeXUnidadFinal = CDbl(fntLeeParametroFicheroINI(strNombreRegistro, "EjeX Unidad Final", strFichero))

            Me.proEjeXMarcas = CDbl(fntLeeParametroFicheroINI(strNombreRegistro, "EjeX Marcas", strFichero))
            Me.proEjeXUnidadInicial = CDbl(fntLeeParametroFicheroINI(strNombreRegistro, "EjeX Unidad Inicial", strFichero))

            ' Saved as CInt of a Boolean, i.e. -1 or 0. CBool converts the string "-1" back to
            ' True.
            Me.proModoIconoMinimizado = CBool(fntLeeParametroFicheroINI(strNombreRegistro, "Modo Icono Minimizado", strFichero))
            Me.proTitulo = fntLeeParametroFicheroINI(strNombreRegistro, "Título", strFichero)
            Me.proTituloTipoLetra = fntGeneralTextoTipoLetra(fntLeeParametroFicheroINI(strNombreRegistro, "Titulo Tipo Letra", strFichero))

        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try

    End Sub
#End Region

#Region " Eventos del control "
    '
    ' Ajusta el tamaño del control al redimensionar
    '
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        '
        If _blnModoIconoMinimizado Then
            Call subModoMinimizado()
        Else
            ' Clamping re-enters OnResize with the new size, and the second pass finds it within
            ' limits.
            If Me.Height < CONST_FORMATO_MINIMO Then Me.Height = CONST_FORMATO_MINIMO
            If Me.Width < CONST_FORMATO_LARGO_MINIMO Then Me.Width = CONST_FORMATO_LARGO_MINIMO
            Me.CntGraficoPagina1.Width = Me.Width
            Me.CntGraficoPagina1.Height = Me.Height - 1
        End If
        '
        Me.Invalidate()
        Call Me.CntGraficoPagina1.Refresh()
    End Sub
#End Region

#Region " Propiedades generales [Neuronas-Formato]"
    ' En este region se contolan las propiedades generales

    '
    ' Indica si están activadas las propiedades
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Activa propiedades"), System.ComponentModel.DefaultValue(True)> _
    Public Property proPropiedadesActivas() As Boolean
        '
        Get
            proPropiedadesActivas = _blnPropiedadesActivas
        End Get
        Set(ByVal Value As Boolean)
            '
            _blnPropiedadesActivas = Value
            If Value = False Then
                mnuPropiedades.Enabled = False
            Else
                mnuPropiedades.Enabled = True
                Invalidate()
            End If
            '
        End Set
    End Property

    '
    ' Número de registro
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Número de Registro"), System.ComponentModel.DefaultValue(1)> _
    Public Property proNumeroRegistro() As Integer
        '
        Get
            proNumeroRegistro = _intNumeroRegistro
        End Get
        Set(ByVal Value As Integer)
            ' The chart title set in subReiniciaControl is not rebuilt here. The number affects
            ' event arguments and the INI section name.
            _intNumeroRegistro = Value
            ' 
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    '
    ' Título del generador de Señales
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Título del Generador Sipnasis"), System.ComponentModel.DefaultValue("R")> _
    Public Property proTitulo() As String
        '
        Get
            proTitulo = Me.CntGraficoPagina1.proGrafico(0).proTitulo
        End Get
        Set(ByVal Value As String)
            '
            ' Valor
            Me.CntGraficoPagina1.proGrafico(0).proTitulo = Value
            '
            ' Marco exterior
            Me.gMarco01.Text = Value
            '
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    '
    ' Tipo letra del título del generador de señales
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Tipo letra del título Generador Sipnasis")> _
    Public Property proTituloTipoLetra() As System.Drawing.Font
        '
        Get
            proTituloTipoLetra = Me.CntGraficoPagina1.proGrafico(0).proTituloTipoLetra
        End Get
        Set(ByVal Value As System.Drawing.Font)
            '
            Me.CntGraficoPagina1.proGrafico(0).proTituloTipoLetra = Value
            '
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    '
    ' Color del trazo
    ' 
    <Category("Neuronas-Formato"), DescriptionAttribute("Color Trazo"), System.ComponentModel.DefaultValue("False")> _
    Public Property proColorTrazo() As System.Drawing.Color
        '
        Get
            '
            Return Me.CntGraficoPagina1.proGrafico(0).proTrazoColor(0)
            '
        End Get
        Set(ByVal Value As System.Drawing.Color)
            '
            Me.CntGraficoPagina1.proGrafico(0).proTrazoColor(0) = Value
            '
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
            '
        End Set
    End Property

#End Region

#Region " Propiedades del generador [Neuronas-Formato]"
    ' En este region se contolan las propiedades del generador

    '
    ' Eje X: Unidad Inicial
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Eje X: Unidad Inicial"), System.ComponentModel.DefaultValue(CONST_FORMATO_EJEX_UNIDADES)> _
    Public Property proEjeXUnidadInicial() As Integer
        '
        Get
            ' Integer property over a Single field. CInt rounds half to even, so 2.5 reads as 2.
            proEjeXUnidadInicial = CInt(_sngUnidadInicial)
        End Get
        Set(ByVal Value As Integer)
            Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = Value
            _sngUnidadInicial = Value
            ' 
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    '
    ' Eje X: Unidad Final
    '

    <DescriptionAttribute("Eje X: Unidad Final"), Category("Neuronas-Formato")> _
    Public Property proEjeXUnidadFinal() As Single
        '
        Get
            ' Returns the field, not the chart. Until it is set it holds 75, the end that
            ' subReiniciaControl draws.
            proEjeXUnidadFinal = _sngUnidadFinal
        End Get
        Set(ByVal Value As Single)
            _sngUnidadFinal = Value
            Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = Value
            '
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    '
    ' Eje X: Marcas
    ' 
    <Category("Neuronas-Formato"), DescriptionAttribute("Eje X: Marcas")> _
    Public Property proEjeXMarcas() As Integer
        '
        Get
            ' Unlike the other X properties, this reads straight from the chart, so it always
            ' matches what is drawn.
            proEjeXMarcas = CInt(Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0))
        End Get
        Set(ByVal Value As Integer)
            Me.CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = Value
            Me.Invalidate()
            Call Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    '
    ' Modo icono minimizado
    '
    <Category("Neuronas-Formato"), DescriptionAttribute("Indica si se visualiza minimizado"), System.ComponentModel.DefaultValue(False)> _
    Public Property proModoIconoMinimizado() As Boolean
        '
        Get
            proModoIconoMinimizado = _blnModoIconoMinimizado
        End Get
        Set(ByVal Value As Boolean)
            '
            ' Comprueba que se allá modificado el valor
            If Value = True And Me._blnModoIconoMinimizado = False Then
                ' The full size is saved only on the False to True transition, so setting True
                ' twice does not overwrite it with the icon size.
                _intWidthMaximizado = Me.Width
                _intHeightMaximizado = Me.Height
            End If
            ' Almacena el valor asignado
            _blnModoIconoMinimizado = Value
            '
            Call subModoMinimizado()
            '
            ' Rutina de reinicio del formato
            Me.Invalidate()
            ' evtCambio is raised after the redraw on every assignment, even when the value is
            ' unchanged. subReiniciaControl also triggers it, including during construction, when
            ' no handler is attached yet.
            Call Me.CntGraficoPagina1.Refresh()
            '
            ' ESTE CAMBIO GENERA UN EVENTO
            '
            RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroRegistro, enuTipoAccion.gModo)
        End Set
    End Property
#End Region

#Region " Propiedades del generador [Neuronas-Actividad]"
    ' En este region se contolan las propiedades del generador

    '
    ' Valor de salida del registro
    '
    <Category("Neuronas-Actividad"), DescriptionAttribute("Valor de salida del registro (es igual a la entrada)"), System.ComponentModel.DefaultValue(0)> _
    Public ReadOnly Property proSalidaValor() As Double
        '
        Get
            proSalidaValor = _dblSalidaValor
        End Get
    End Property

#End Region

#Region " Eventos del formato "
    '
    ' Invierte el modo entre maximizado e iiminimiziado
    '
    Private Sub mnuVistaMinimizada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVistaMinimizada.Click
        '
        ' Invierte valor de la propiedad
        Me.proModoIconoMinimizado = Not Me.proModoIconoMinimizado
        Me.mnuVistaMinimizada.Checked = Me.proModoIconoMinimizado
    End Sub
    '
    '
    '
    Private Sub mnuPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPropiedades.Click
        Call subPropiedades()
    End Sub


#End Region

End Class
