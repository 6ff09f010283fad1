''' <summary>
''' Generates a radial pulse: zero before t0, a flat level A0 from t0 to t1, a half circle from t1
''' to t2 that rises above or dips below A0, then A0 again. The shape parameters are edited through
''' a properties dialog and stored as key=value lines in an INI-style file. sngProximoDato returns
''' the sample for a given time and can wrap that time by a period. When alternating inversion is
''' enabled, the arc direction flips each period, using a state flag and a counter that
''' subIniciaGenerador must reset before sampling starts.
''' </summary>
Public Class clsGeneradorFuncionesRadial
    Inherits clsGeneradorFunciones

    ''' <summary>
    ''' Prefix added to error messages so they can be traced back to this generator.
    ''' </summary>
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGenFuRa"
    Private _sngt0 As Single    'Tiempo inicial radial
    Private _sngt1 As Single    'Tiempo intermedio radial
    Private _sngt2 As Single    'Tiempo final radial
    Private _sngA0 As Single    'Valor maxo do radio
    Private _sngPeriodo As Single   'Periodo
    Private _blnPeriodo As Boolean  'boolean que indica si se produce o periodo
    Private _blnInvertido As Boolean    'Caso sexa pulso subida será invertido
    Private _blnInvertidoAlternancia As Boolean 'Indica se o pulso se inverte de maneira alternativa
    ''' <summary>
    ''' Arc direction for the current period when inversion alternates; only sngProximoDato toggles
    ''' it.
    ''' </summary>
    Private _blnFuncionInvertidoAlternanciaEstado As Boolean
    ''' <summary>
    ''' Period index at which the direction flips next; subIniciaGenerador sets it to 1.
    ''' </summary>
    Private _shtFuncionInvertidoAlternanciaModifica As Short

    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)
        MyBase.New(clsError, clsImagenes, enuTipo.gRadial)
        ' The defaults give an arc of radius (9-3)/2=3 centred at t=6. It peaks at 5+3=8, or
        ' bottoms at 2 when inverted, and repeats every 10 time units.
        _sngt0 = 1
        _sngt1 = 3
        _sngt2 = 9
        _sngA0 = 5
        _blnInvertido = False
        _blnInvertidoAlternancia = False
        _blnPeriodo = True
        _sngPeriodo = 10
    End Sub

    Public Overrides Sub subPropiedades(ByRef clsError As V15_LibClasesVB.clsError)
        Dim frmPropiedades As New frmGeneradorFuncionesRadialPropiedades(clsError, proImagenes)
        With frmPropiedades
            .prot0 = _sngt0
            .prot1 = _sngt1
            .prot2 = _sngt2
            .proA0 = _sngA0
            .proInvertido = _blnInvertido
            .proInvertidoAlternancia = _blnInvertidoAlternancia
            .proCiclicoActivo = _blnPeriodo
            .proCiclicoValor = _sngPeriodo
            ' Fields change only when the dialog is accepted; Cancel leaves the generator as it
            ' was.
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                _sngt0 = .prot0
                _sngt1 = .prot1
                _sngt2 = .prot2
                _sngA0 = .proA0
                _blnInvertido = .proInvertido
                _blnInvertidoAlternancia = .proInvertidoAlternancia
                _blnPeriodo = .proCiclicoActivo
                _sngPeriodo = .proCiclicoValor
            End If
        End With
    End Sub
    'Lee a configuración
    Overrides Sub subConfiguracionLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal strSeccion As String)
        ' Fields are assigned in order. If one read throws, the earlier fields keep their new
        ' values and the later ones keep their old values. The error is passed to clsError instead
        ' of being raised.
        Try
            _sngt0 = fntLeeParametroFicheroINI(strSeccion, "t0", strFichero)
            _sngt1 = fntLeeParametroFicheroINI(strSeccion, "t1", strFichero)
            _sngt2 = fntLeeParametroFicheroINI(strSeccion, "t2", strFichero)
            _sngA0 = fntLeeParametroFicheroINI(strSeccion, "A0", strFichero)
            _blnPeriodo = fntLeeParametroFicheroINI(strSeccion, "Periodo Activo", strFichero)
            _sngPeriodo = fntLeeParametroFicheroINI(strSeccion, "Periodo Valor", strFichero)
            _blnInvertido = fntLeeParametroFicheroINI(strSeccion, "Invertido", strFichero)
            _blnInvertidoAlternancia = fntLeeParametroFicheroINI(strSeccion, "Invertido Alternancia", strFichero)
        Catch objEx As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subConfiguracionLee:" & objEx.Message)
        End Try
    End Sub
    'Grava a configuración
    Overrides Sub subConfiguracionGuarda(ByRef clsError As clsError, ByVal strFichero As String)
        Dim intFicheroNumero As Integer
        intFicheroNumero = FreeFile()
        ' Lines are appended, so any section header belongs to the caller. The keys match those
        ' read by subConfiguracionLee, and booleans are written through CInt, giving -1 for True
        ' and 0 for False.
        FileOpen(intFicheroNumero, strFichero, OpenMode.Append)
        PrintLine(intFicheroNumero, "t0=" & _sngt0.ToString)
        PrintLine(intFicheroNumero, "t1=" & _sngt1.ToString)
        PrintLine(intFicheroNumero, "t2=" & _sngt2.ToString)
        PrintLine(intFicheroNumero, "A0=" & _sngA0.ToString)
        PrintLine(intFicheroNumero, "Periodo Activo=" & CInt(_blnPeriodo).ToString)
        PrintLine(intFicheroNumero, "Periodo Valor=" & _sngPeriodo.ToString)
        PrintLine(intFicheroNumero, "Invertido=" & CInt(_blnInvertido).ToString)
        PrintLine(intFicheroNumero, "Invertido Alternancia=" & CInt(_blnInvertidoAlternancia).ToString)
        ' A blank line separates this block from whatever is appended after it.
        PrintLine(intFicheroNumero, "")
        FileClose(intFicheroNumero)
    End Sub

    Overrides Function sngProximoDato(ByVal sngTiempo As Single) As Single
        Dim shtIncremento As Short
        Dim sngRaioX As Single
        Dim sngVX As Single
        Dim sngVY As Single
        Dim sngValor As Single
        Dim sngTiempoModificado As Single

        sngValor = 0
        sngTiempoModificado = sngTiempo
        ' The radius is half the arc span, and the centre sits at the span's midpoint at height
        ' A0. This way the arc meets the flat A0 level at both t1 and t2.
        sngRaioX = (_sngt2 - _sngt1) / 2
        sngVX = sngRaioX + _sngt1
        sngVY = _sngA0
        ' Period index used for alternation, computed even when wrapping is off; with period 10,
        ' t=25 gives 2.
        shtIncremento = Math.Floor(sngTiempo / _sngPeriodo)

        With Me
            'Circular periodo
            If (_blnPeriodo = True) Then
                ' The time wraps from one period on, so t equal to the period gives 0. For example, t=25 with period 10 gives 5.
                If (_sngPeriodo <= sngTiempo) Then sngTiempoModificado = sngTiempo - Math.Floor(sngTiempo / _sngPeriodo) * _sngPeriodo
            End If

            If (sngTiempoModificado < _sngt0) Then
                sngValor = 0

            ElseIf (sngTiempoModificado >= _sngt0 And sngTiempoModificado < _sngt1) Then
                sngValor = _sngA0

            ElseIf (sngTiempoModificado >= _sngt1 And sngTiempoModificado < _sngt2) Then
                ' The flip happens on the first arc sample whose period index reaches the counter,
                ' and then the counter advances. After subIniciaGenerador, period 0 stays upright,
                ' period 1 dips, period 2 rises, and so on.
                If (shtIncremento = _shtFuncionInvertidoAlternanciaModifica) Then
                    _blnFuncionInvertidoAlternanciaEstado = Not _blnFuncionInvertidoAlternanciaEstado
                    _shtFuncionInvertidoAlternanciaModifica += 1
                End If

                If (_blnInvertidoAlternancia = True) Then

                    'Caso de que sexa invertido ocurrirá alternativamente
                    If (_blnFuncionInvertidoAlternanciaEstado = True) Then
                        ' Within [t1,t2) the distance from the centre is at most the radius, so
                        ' the square root's argument is never negative. With the defaults, t=7
                        ' gives -sqrt(9-1)+5 ≈ 2.17.
                        sngValor = -Math.Sqrt(Math.Pow(sngRaioX, 2) - Math.Pow((sngTiempoModificado - sngVX), 2)) + sngVY
                    Else
                        sngValor = Math.Sqrt(Math.Pow(sngRaioX, 2) - Math.Pow((sngTiempoModificado - sngVX), 2)) + sngVY
                    End If

                Else

                    'Caso de que sexa invertido ocurrirá cada vez que sexa invocada
                    If (_blnInvertido = True) Then
                        sngValor = -Math.Sqrt(Math.Pow(sngRaioX, 2) - Math.Pow((sngTiempoModificado - sngVX), 2)) + sngVY
                    Else
                        ' With the defaults, t=25 wraps to 5 and gives sqrt(9-1)+5 ≈ 7.83.
                        sngValor = Math.Sqrt(Math.Pow(sngRaioX, 2) - Math.Pow((sngTiempoModificado - sngVX), 2)) + sngVY
                    End If

                End If

            ElseIf (sngTiempoModificado >= _sngt2) Then
                sngValor = _sngA0
            End If
        End With
        Return sngValor
    End Function
    ''' <summary>
    ''' Must run before sampling starts. Without it, the counter's default of 0 would flip the
    ''' direction already in period 0.
    ''' </summary>
    Overrides Sub subIniciaGenerador()
        _blnFuncionInvertidoAlternanciaEstado = False
        _shtFuncionInvertidoAlternanciaModifica = 1
    End Sub
End Class
