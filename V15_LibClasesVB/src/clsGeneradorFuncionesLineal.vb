' Produces a piecewise-linear trapezoid signal over time: zero before t0, A0 until t1, a ramp
' reaching A1 at t2, A1 until t3, a ramp back to A0 at t4, then A0. sngProximoDato computes each
' value from the time argument and the fields alone, optionally folding time into one period. The
' fields are edited in a modal dialog, loaded from an INI section, and appended to a file as
' key=value lines.
Imports V10_LibControlesVB

Public Class clsGeneradorFuncionesLineal
    Inherits clsGeneradorFunciones

	Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGenFuLi"

	''' <summary>
	''' The defaults give 0 until time 1, then 1 until 5, a rise to 5 by 9, a hold until 13, a fall
	''' to 1 by 17, and a repeat every 20.
	''' </summary>
	Private _sngt0 As Single = 1
	Private _sngt1 As Single = 5
	Private _sngt2 As Single = 9
	Private _sngt3 As Single = 13
	Private _sngt4 As Single = 17
	Private _sngA0 As Single = 1
	Private _sngA1 As Single = 5
	Private _sngPeriodo As Single = 20
	Private _blnPeriodo As Boolean = True

	Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)
		MyBase.New(clsError, clsImagenes, clsGeneradorFunciones.enuTipo.gLineal)

	End Sub
    ''' <summary>
    ''' Values are copied back from the dialog only on OK, so cancelling leaves the generator
    ''' unchanged.
    ''' </summary>
    Public Overrides Sub subPropiedades(ByRef clsError As clsError)
        Dim frmPropiedades As frmGeneradorFuncionesLinealPropiedades = New frmGeneradorFuncionesLinealPropiedades(clsError, proImagenes)

		frmPropiedades.prot0 = _sngt0
		frmPropiedades.prot1 = _sngt1
		frmPropiedades.prot2 = _sngt2
		frmPropiedades.prot3 = _sngt3
		frmPropiedades.prot4 = _sngt4
		frmPropiedades.proA0 = _sngA0
		frmPropiedades.proA1 = _sngA1
		frmPropiedades.proCiclicoActivo = _blnPeriodo
		frmPropiedades.proCiclicoValor = _sngPeriodo

		If frmPropiedades.ShowDialog() = Windows.Forms.DialogResult.OK Then
			_sngt0 = frmPropiedades.prot0
			_sngt1 = frmPropiedades.prot1
			_sngt2 = frmPropiedades.prot2
			_sngt3 = frmPropiedades.prot3
			_sngt4 = frmPropiedades.prot4
			_sngA0 = frmPropiedades.proA0
			_sngA1 = frmPropiedades.proA1
			_blnPeriodo = frmPropiedades.proCiclicoActivo
			_sngPeriodo = frmPropiedades.proCiclicoValor

		End If
		frmPropiedades = Nothing
	End Sub

	Public Overrides Sub subConfiguracionLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal strSeccion As String)

		' Fields are assigned in order, so a failure leaves earlier fields with file values and
		' later ones unchanged, and the error is reported, not thrown.
		Try
			_sngt0 = fntLeeParametroFicheroINI(strSeccion, "t0", strFichero)
			_sngt1 = fntLeeParametroFicheroINI(strSeccion, "t1", strFichero)
			_sngt2 = fntLeeParametroFicheroINI(strSeccion, "t2", strFichero)
			_sngt3 = fntLeeParametroFicheroINI(strSeccion, "t3", strFichero)
			_sngt4 = fntLeeParametroFicheroINI(strSeccion, "t4", strFichero)
			_sngA0 = fntLeeParametroFicheroINI(strSeccion, "A0", strFichero)
			_sngA1 = fntLeeParametroFicheroINI(strSeccion, "A1", strFichero)
			_blnPeriodo = fntLeeParametroFicheroINI(strSeccion, "Periodo Activo", strFichero)
			_sngPeriodo = fntLeeParametroFicheroINI(strSeccion, "Periodo Valor", strFichero)


		Catch ex As Exception
			clsError.subAnadeMensaje("clsGenFuLi subConfiguracionLee:" + ex.Message)

		End Try
	End Sub

	Public Overrides Sub subConfiguracionGuarda(ByRef clsError As clsError, ByVal strFichero As String)

		Dim intFich As Integer

		intFich = FreeFile()
		FileOpen(intFich, strFichero, OpenMode.Append)
		PrintLine(intFich, "t0=" + _sngt0.ToString)
		PrintLine(intFich, "t1=" + _sngt1.ToString)
		PrintLine(intFich, "t2=" + _sngt2.ToString)
		PrintLine(intFich, "t3=" + _sngt3.ToString)
		PrintLine(intFich, "t4=" + _sngt4.ToString)
		PrintLine(intFich, "A0=" + _sngA0.ToString)
		PrintLine(intFich, "A1=" + _sngA1.ToString)
		' CInt(True) is -1 in VB, so an active period is written as -1 and an inactive one as 0.
		PrintLine(intFich, "Periodo Activo=" + CInt(_blnPeriodo).ToString)
		PrintLine(intFich, "Periodo Valor=" + _sngPeriodo.ToString)
		PrintLine(intFich, "")
		FileClose(intFich)

	End Sub

    Public Overrides Function sngProximoDato(ByVal sngTiempo As Single) As Single
        Dim sngPendiente0 As Single
		Dim sngPendiente_1 As Single
		Dim sngDato As Single
		Dim sngTiempoAux As Single

		sngTiempoAux = sngTiempo

		' With the defaults the rising slope is (5-1)/(9-5)=1. If t1 equals t2 the slope is not
		' finite, but that segment then contains no times.
		sngPendiente0 = (_sngA1 - _sngA0) / (_sngt2 - _sngt1)
		sngPendiente_1 = (_sngA0 - _sngA1) / (_sngt4 - _sngt3)

		'  '''''''''' Tiempo Continuo '''''''''''''''''
		If _blnPeriodo Then
			' Only times at or past one period are folded, so earlier and negative times are used
			' as given.
			If _sngPeriodo <= sngTiempo Then
				' Wraps from one period on. E.g. period 20, time 47 gives 47 - 2*20
				' = 7, which is on the rising ramp.
				sngTiempoAux = sngTiempo - Math.Floor(sngTiempo / _sngPeriodo) * _sngPeriodo
			End If
		End If

		' If no branch matches, sngDato keeps its initial 0.
		If sngTiempoAux < _sngt0 Then
			sngDato = 0

		ElseIf _sngt0 <= sngTiempoAux And sngTiempoAux < _sngt1 Then
			sngDato = _sngA0

		ElseIf _sngt1 <= sngTiempoAux And sngTiempoAux < _sngt2 Then
			' This is the line through (t2, A1), so at t1 it gives A0. With the defaults, time 7
			' gives 1*(7-9)+5=3.
			sngDato = sngPendiente0 * (sngTiempoAux - _sngt2) + _sngA1

		ElseIf _sngt2 <= sngTiempoAux And sngTiempoAux < _sngt3 Then
			sngDato = _sngA1

		ElseIf _sngt3 <= sngTiempoAux And sngTiempoAux < _sngt4 Then
			' This is the line through (t4, A0). With the defaults the slope is -1, so time 15
			' gives -1*(15-17)+1=3.
			sngDato = sngPendiente_1 * (sngTiempoAux - _sngt4) + _sngA0


		ElseIf _sngt4 <= sngTiempoAux Then
			sngDato = _sngA0

		End If
		Return sngDato

		 End Function

	''' <summary>
	''' The output depends only on the time and the fields, so there is no running state to reset.
	''' </summary>
	Public Overrides Sub subIniciaGenerador()


	End Sub



End Class
