' Produces a sampled waveform that is zero before t0, holds A0 until t1, then runs half a sine
' cycle of amplitude A1 around A0, and then holds A0 again, with optional repetition every period.
' The private fields hold the settings: the constructor seeds them, the properties dialog edits
' them, and the INI read and append-write methods load and store them. sngProximoDato maps a time
' to a value from these fields. It also keeps alternation state between calls, so
' subIniciaGenerador has to run before a new sequence for the alternating inversion to start on
' the expected period.
Option Strict On
Option Explicit On

Imports V1_LibControlesVB
Imports V15_LibClasesC
Imports System.IO.File

Imports System.Math
Imports System.Windows.Forms

Public Class clsGeneradorFuncionesSenoidal
  Inherits clsGeneradorFunciones

  Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGenFuRa"

  Private _sngt0, _sngt1 As Single
  Private _sngFrecuencia As Single
  Private _sngA0, _sngA1 As Single
  Private _sngPeriodo As Single
  Private _blnPeriodo As Boolean
  Private _blnInvertido As Boolean
  Private _blnInvertidoAlternancia As Boolean

  Private _blnFuncionInvertidoAlternanciaEstado As Boolean
  Private _shtFuncionInvertidoAlternanciaModifica As Short

  ''' <summary>
  ''' The defaults give the shape 0 until 1, 5 until 3, a half sine until 5.5, and 5 until the wrap
  ''' at 7.
  ''' </summary>
  Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)
    MyBase.New(clsError, clsImagenes, enuTipo.gSenoidal)

    _sngt0 = 1
    _sngt1 = 3
    _sngFrecuencia = 200
    _sngA0 = 5
    _sngA1 = 5
    _blnInvertido = False
    _blnInvertidoAlternancia = False
    _blnPeriodo = True
    _sngPeriodo = 7
  End Sub
  ''' <summary>
  ''' Settings are copied back from the dialog only when it returns OK, so Cancel leaves every field
  ''' as it was.
  ''' </summary>
  Overrides Sub subPropiedades(ByRef clsError As clsError)
    Dim frmGeneradorFuncionesSenoidalPropiedades As New frmGeneradorFuncionesSenoidalPropiedades(clsError, proImagenes)
    With frmGeneradorFuncionesSenoidalPropiedades
      .prot0 = _sngt0
      .prot1 = _sngt1
      .proA0 = _sngA0
      .proA1 = _sngA1
      .proFrecuencia = _sngFrecuencia
      .proInvertido = _blnInvertido
      .proInvertidoAlternancia = _blnInvertidoAlternancia
      .proCiclicoActivo = _blnPeriodo
      .proCiclicoValor = _sngPeriodo
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        _sngt0 = .prot0
        _sngt1 = .prot1
        _sngA0 = .proA0
        _sngA1 = .proA1
        _sngFrecuencia = .proFrecuencia
        _blnInvertido = .proInvertido
        _blnInvertidoAlternancia = .proInvertidoAlternancia
        _blnPeriodo = .proCiclicoActivo
        _sngPeriodo = .proCiclicoValor

      End If
    End With
    frmGeneradorFuncionesSenoidalPropiedades.Dispose()
  End Sub
  ''' <summary>
  ''' A failed conversion stops the remaining reads, so the fields read before it take new values
  ''' and the rest keep their old ones. The message is then added to clsError.
  ''' </summary>
  Overrides Sub subConfiguracionLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal strSeccion As String)
    Try
      _sngt0 = CType(fntLeeParametroFicheroINI(strSeccion, "t0", strFichero), Single)
      _sngt1 = CType(fntLeeParametroFicheroINI(strSeccion, "t1", strFichero), Single)
      _sngFrecuencia = CType(fntLeeParametroFicheroINI(strSeccion, "Frecuencia", strFichero), Single)
      _sngA0 = CType(fntLeeParametroFicheroINI(strSeccion, "A0", strFichero), Single)
      _sngA1 = CType(fntLeeParametroFicheroINI(strSeccion, "A1", strFichero), Single)
      _blnPeriodo = CType(fntLeeParametroFicheroINI(strSeccion, "Periodo Activo", strFichero), Boolean)
      _sngPeriodo = CType(fntLeeParametroFicheroINI(strSeccion, "Periodo Valor", strFichero), Single)
      _blnInvertido = CType(fntLeeParametroFicheroINI(strSeccion, "Invertido", strFichero), Boolean)
      _blnInvertidoAlternancia = CType(fntLeeParametroFicheroINI(strSeccion, "Invertido Alternancia", strFichero), Boolean)
    Catch ex As Exception
      clsError.subAnadeMensaje("clsGenFuRa subConfiguracionLee:" & ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' The file is opened in Append mode and no section header is written, so these key lines follow
  ''' whatever the file already holds. Booleans are written through CType to Integer, which gives -1
  ''' for True and 0 for False.
  ''' </summary>
  Overrides Sub subConfiguracionGuarda(ByRef clsError As clsError, ByVal strFichero As String)
    Dim idFichero As Integer = FreeFile()
    FileOpen(idFichero, strFichero, OpenMode.Append)
    PrintLine(idFichero, "t0=" & _sngt0.ToString)
    PrintLine(idFichero, "t1=" & _sngt1.ToString)
    PrintLine(idFichero, "Frecuencia=" & _sngFrecuencia.ToString)
    PrintLine(idFichero, "A0=" & _sngA0.ToString)
    PrintLine(idFichero, "A1=" & _sngA1.ToString)
    PrintLine(idFichero, "Periodo Activo=" & CType(_blnPeriodo, Integer).ToString)
    PrintLine(idFichero, "Periodo Valor=" & _sngPeriodo.ToString)
    PrintLine(idFichero, "Invertido=" & CType(_blnInvertido, Integer).ToString)
    PrintLine(idFichero, "Invertido Alternancia=" & CType(_blnInvertidoAlternancia, Integer).ToString)
    ' The blank line separates this block from whatever is appended after it.
    PrintLine(idFichero, "")
    FileClose(idFichero)
  End Sub

  Overrides Function sngProximoDato(ByVal sngTiempo As Single) As Single
    Dim intPeriodoNumero As Integer
    Dim sngValor As Single = 0
    Dim sngtp As Single = sngTiempo
    Dim sngti3 As Single
    ' The period count is an Integer, so long runs do not overflow. It is taken even when
    ' cycling is off.
    intPeriodoNumero = CType(Math.Floor(sngTiempo / _sngPeriodo), Integer)
    ' Frequency is divided by 1000, so time is taken in thousandths of the frequency's time unit.
    ' With 200, the angular rate is 0.4π per time unit.
    Dim sngW As Single = CType(2 * Math.PI * (_sngFrecuencia / 1000), Single)
    ' End of the sine window, which is t1 plus half a sine period. With 200 the period is 1/0.2 =
    ' 5, so the window ends at 3 + 2.5 = 5.5.
    sngti3 = _sngt1 + CType((1 / (_sngFrecuencia / 1000)) / 2, Single)
    If _blnPeriodo Then
      ' Wraps time from the end of the first period on. With a period of 7, time 9 gives 2, and
      ' time 7 gives 0.
      If _sngPeriodo <= sngTiempo Then
        sngtp = CType((sngTiempo - Math.Floor(sngTiempo / _sngPeriodo) * _sngPeriodo), Single)
      End If
    End If

    ' The branches are tested in time order, so each wrapped time falls in exactly one segment.
    If sngtp < _sngt0 Then
      sngValor = 0
    ElseIf (sngtp >= _sngt0 And sngtp < _sngt1) Then
      sngValor = _sngA0
    ElseIf (sngtp >= _sngt1 And sngtp < sngti3) Then
      ' The state flips only on a sample inside the sine window whose period number equals the
      ' counter. After subIniciaGenerador the counter is 1, so period 0 plays normally, period 1
      ' flips to inverted, period 2 flips back, and so on. This bookkeeping runs even when
      ' alternation is off.
      If (intPeriodoNumero = _shtFuncionInvertidoAlternanciaModifica) Then
        _blnFuncionInvertidoAlternanciaEstado = Not _blnFuncionInvertidoAlternanciaEstado
        _shtFuncionInvertidoAlternanciaModifica += CType(1, Short)
      End If

      If _blnInvertidoAlternancia Then
        If _blnFuncionInvertidoAlternanciaEstado Then
          ' Adding π negates the sine. At time 4 with the defaults, sin(0.4π) ≈ 0.951, which gives
          ' 5 + 4.755 = 9.755 normally and 5 − 4.755 = 0.245 inverted.
          sngValor = _sngA0 + _sngA1 * CType(Math.Sin(sngW * (sngtp - _sngt1) + Math.PI), Single)
        Else
          sngValor = _sngA0 + _sngA1 * CType(Math.Sin(sngW * (sngtp - _sngt1)), Single)
        End If
      Else
        If _blnInvertido Then
          sngValor = _sngA0 + _sngA1 * CType(Math.Sin(sngW * (sngtp - _sngt1) + Math.PI), Single)
        Else
          sngValor = _sngA0 + _sngA1 * CType(Math.Sin(sngW * (sngtp - _sngt1)), Single)
        End If
      End If

    ElseIf sngtp >= sngti3 Then
      sngValor = _sngA0
    End If

    Return sngValor
  End Function

  ''' <summary>
  ''' Resets the alternation so that the first flip happens in period 1. Without this reset the
  ''' Short counter starts at 0, and the flip lands in period 0 instead.
  ''' </summary>
  Overrides Sub subIniciaGenerador()
    _blnFuncionInvertidoAlternanciaEstado = False
    _shtFuncionInvertidoAlternanciaModifica = 1
  End Sub
End Class
