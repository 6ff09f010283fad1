Imports V15_LibreriaDispositivos
Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsImagenes

''' <summary>
''' Dialog that maps each signal of the two cages to an input channel from 0 to 5 and opens the
''' properties of the device it was given.
''' </summary>
Public Class frmAdqPropiedades
    '********************************************************************************
    'Datos Generales
    '********************************************************************************

    'Indica que el programa está en proceso de carga
    Private _blnProcesoCarga As Boolean = True

    'Numero de unidades
    Private _shtNumeroUnidades As Short

    'Escala temporal
    Private _dblEscalaTemporal As Double

    'Tipo de dispositivo
    Private _enuTipo As V15_LibreriaDispositivos.clsDispositivo.enuTipo


    '********************************************************************************
    'Clases Dispositivos
    '********************************************************************************
    Private _clsDispositivoGrabacion As clsDispositivoGrabacion
    Private _clsDispositivoSerie As clsDispositivoSerie
    Private _clsDispositivoUSBDRV As clsDispositivoUSBDRV

    '******************************************************************************
    'Rutinas Recepción de Datos del Formulario
    '******************************************************************************
    Sub New(ByVal enuTipo As V15_LibreriaDispositivos.clsDispositivo.enuTipo, ByRef clsDispositivoGrabacion As clsDispositivoGrabacion, _
                  ByRef clsDispositivoSerie As clsDispositivoSerie, ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV)

        ' Llamada necesaria para el diseñador.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        subInvocacionDespuesConstructor(enuTipo, clsDispositivoGrabacion, clsDispositivoSerie, clsDispositivoUSBDRV)

    End Sub

    '******************************************************************************
    'Rutinas Generales del Formulario
    '******************************************************************************

    Private Sub subInvocacionDespuesConstructor(ByVal enuTipo As V15_LibreriaDispositivos.clsDispositivo.enuTipo, _
                                                ByRef clsDispositivoGrabacion As clsDispositivoGrabacion, _
                                                ByRef clsDispositivoSerie As clsDispositivoSerie, _
                                                ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV)

        Dim shtContador As Short

        '****************************
        'Determina que esta procesando inicialización
        '****************************
        _blnProcesoCarga = True

        '****************************
        'Establece el tipo
        '****************************
        _enuTipo = enuTipo
        ' The fields keep the device objects passed in, so the properties button later acts on the
        ' caller's devices.
        _clsDispositivoGrabacion = clsDispositivoGrabacion
        _clsDispositivoSerie = clsDispositivoSerie
        _clsDispositivoUSBDRV = clsDispositivoUSBDRV

        '****************************
        'Establece los canales y número de canales en la ventana de propiedades
        'rutinas para cargar los commbobox
        '****************************
        Select Case _enuTipo
            ' Any type other than these three leaves the button without an image.
            Case clsDispositivo.enuTipo.gGrabacion
                _blnProcesoCarga = False
                cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(enuIconos16.gDispGrabacion).ToBitmap
            Case clsDispositivo.enuTipo.gSerie
                cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(enuIconos16.gDispSerie).ToBitmap
            Case clsDispositivo.enuTipo.gUSBDRV
                cmdPropiedadesDispositivo.Image = gclsImagenes.proIcoIcono16(enuIconos16.gDispUSBDRV).ToBitmap
        End Select


        ' Each of the twelve combos gets the same six entries, "0" to "5" (the six counters and the
        ' six signals the board sends), in order. Nothing
        ' prevents one channel from being chosen for several signals or for both cages.
        For shtContador = 0 To 5
            cntJaula1ComidaCanal.subAddItem(shtContador.ToString, "")
            cntJaula1RuedaCanal.subAddItem(shtContador.ToString, "")
            cntJaula1BebidaCanal.subAddItem(shtContador.ToString, "")
            cntJaula1TemperaturaCanal.subAddItem(shtContador.ToString, "")
            cntJaula1LuzCanal.subAddItem(shtContador.ToString, "")
            cntJaula1HumedadCanal.subAddItem(shtContador.ToString, "")

            cntJaula2ComidaCanal.subAddItem(shtContador.ToString, "")
            cntJaula2RuedaCanal.subAddItem(shtContador.ToString, "")
            cntJaula2BebidaCanal.subAddItem(shtContador.ToString, "")
            cntJaula2TemperaturaCanal.subAddItem(shtContador.ToString, "")
            cntJaula2LuzCanal.subAddItem(shtContador.ToString, "")
            cntJaula2HumedadCanal.subAddItem(shtContador.ToString, "")
        Next

        ' Loading is marked finished only after all twelve combos hold their entries. The designer
        ' leaves every combo with no selection, so the caller must set each property after
        ' construction.
        _blnProcesoCarga = False


    End Sub

    '******************************************************************************
    'Rutinas eventos Controles del Formulario
    '******************************************************************************
    Private Sub cmdPropiedadesDispositivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPropiedadesDispositivo.Click
        ' Only the recording and serial devices open a properties window, the first with System
        ' permission and the second with User permission. GPIB and any other type do nothing on
        ' click.
        Select Case _enuTipo
            Case clsDispositivo.enuTipo.gGrabacion
                _clsDispositivoGrabacion.subPropiedades(clsDispositivo.enuPropiedadesPermisos.gSinLimitacion)
            Case clsDispositivo.enuTipo.gSerie
                _clsDispositivoSerie.subPropiedades(clsDispositivo.enuPropiedadesPermisos.gDemanda)
        End Select
    End Sub

    '******************************************************************************
    'Rutinas set y get de Propiedades del Formulario
    '******************************************************************************

    'Canal de la comida
    'El tipo de vector es un short
    Default Property proComidaCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            ' As the Default property, frm(enuJaula) reads the food channel. The selected id text
            ' is turned to Integer and then to Short, so "7" gives 7. A cage value other than
            ' Jaula1 or Jaula2 matches no Case, and the getter then returns 0, which is also a
            ' valid channel.
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return CShort(CInt(cntJaula1ComidaCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2ComidaCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            ' The value is passed to the combo as an id, so it should be one of the 0 to 10 loaded
            ' in the constructor. A cage value other than Jaula1 or Jaula2 is ignored without
            ' error.
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1ComidaCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2ComidaCanal.subIdFija(Value)
            End Select
        End Set
    End Property

    'Canal de la rueda
    'El tipo de vector es un short
    Property proRuedaCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    ' Same conversion and fallback to 0 as the food channel, for the wheel.
                    Return CShort(CInt(cntJaula1RuedaCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2RuedaCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            ' Same rule as the food channel: the value should be a loaded id from 0 to 10.
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1RuedaCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2RuedaCanal.subIdFija(Value)
            End Select
        End Set
    End Property

    'Canal de la bebida
    'El tipo de vector es un short
    Property proBebidaCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    ' Same conversion and fallback to 0 as the food channel, for drink.
                    Return CShort(CInt(cntJaula1BebidaCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2BebidaCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1BebidaCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2BebidaCanal.subIdFija(Value)
            End Select
        End Set
    End Property

    'Canal de la temperatura
    'El tipo de vector es un short
    Property proTemperaturaCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    ' Same conversion and fallback to 0 as the food channel, for temperature.
                    Return CShort(CInt(cntJaula1TemperaturaCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2TemperaturaCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1TemperaturaCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2TemperaturaCanal.subIdFija(Value)
            End Select
        End Set
    End Property

    'Canal de la luz
    'El tipo de vector es un short
    Property proLuzCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    ' Same conversion and fallback to 0 as the food channel, for light.
                    Return CShort(CInt(cntJaula1LuzCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2LuzCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1LuzCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2LuzCanal.subIdFija(Value)
            End Select
        End Set
    End Property

    'Canal de la humedad
    'El tipo de vector es un short
    Property proHumedadCanal(ByVal enuJaula As frmPrincipal.enuJaula) As Short
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    ' Same conversion and fallback to 0 as the food channel, for humidity.
                    Return CShort(CInt(cntJaula1HumedadCanal.strIdSelecionado()))
                Case frmPrincipal.enuJaula.gJaula2
                    Return CShort(CInt(cntJaula2HumedadCanal.strIdSelecionado()))
            End Select
        End Get
        Set(ByVal Value As Short)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1HumedadCanal.subIdFija(Value)
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2HumedadCanal.subIdFija(Value)
            End Select
        End Set
    End Property

End Class
