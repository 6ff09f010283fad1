Option Explicit On 

Public Module modModuloGeneral

''' <summary>
''' Returns milliseconds since Windows started, from winmm. As a signed 32-bit value it turns
''' negative after about 24.8 days and wraps later.
''' </summary>
Public Declare Function timeGetTime Lib "winmm.dll" () As Int32
Private Declare Function fntGetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
    ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer

Private Declare Function fntWritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" ( _
    ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

''' <summary>
''' Adds the combo's current Text to its list unless an equal item is already there, and the loop
''' stops at the first match. With Option Strict off the object item is compared by late binding,
''' and the default binary comparison makes it case-sensitive. Empty text is added too if absent.
''' </summary>
Public Sub subAnadeValorCombo(ByVal cboCombo As ComboBox)

    Dim blnEncontrado As Boolean = False
    Dim intCont As Integer

    For intCont = 0 To cboCombo.Items.Count - 1
        If cboCombo.Items.Item(intCont) = cboCombo.Text Then
            blnEncontrado = True
            Exit For
        End If
    Next intCont

    If Not blnEncontrado Then cboCombo.Items.Add(cboCombo.Text)

End Sub

''' <summary>
''' Same rule as the overload above, but for a given string instead of the edit text.
''' </summary>
Public Sub subAnadeValorCombo(ByVal cboCombo As ComboBox, ByVal strTexto As String)

    Dim blnEncontrado As Boolean = False
    Dim intCont As Integer

    For intCont = 0 To cboCombo.Items.Count - 1
        If cboCombo.Items.Item(intCont) = strTexto Then
            blnEncontrado = True
            Exit For
        End If
    Next intCont

    If Not blnEncontrado Then cboCombo.Items.Add(strTexto)

End Sub

Public Function fntLeeParametroFicheroINI(ByVal lpApplicationName As String, _
                                          ByVal lpKeyName As String, _
                                          ByVal strFichero As String) As String

    Dim lngChars As Integer
    ' Filled with 3000 null characters. The API copies at most 2999 characters plus a terminating
    ' null, so longer values come back truncated.
    Dim strBuffer As String = New String(Chr(0), 3000)
    Dim strDefault As String = ""

    lngChars = fntGetPrivateProfileString(lpApplicationName, _
                                            lpKeyName, _
                                            strDefault, _
                                            strBuffer, _
                                            Len(strBuffer), _
                                            strFichero)

    ' The API returns the count of characters copied, not counting the null, so this trims the
    ' buffer. A missing section, key or file yields the empty default and an empty string.
    Return strBuffer.Substring(0, lngChars)

End Function

''' <summary>
''' Writes or replaces one key in a section through the Windows profile API. Returns True when the
''' API reports a non-zero result.
''' </summary>
Public Function blnEscribeParametroFicheroINI(ByVal lpApplicationName As String, _
                                            ByVal lpKeyName As String, _
                                            ByVal strFichero As String, _
                                            ByVal strValor As String) As Boolean

    Dim lngRetornaValor As Long

    lngRetornaValor = fntWritePrivateProfileString(lpApplicationName, _
                                                    lpKeyName, _
                                                    strValor, _
                                                    strFichero)

    ' Option Strict is off in this module, so the Long converts implicitly and any non-zero value
    ' counts as True.
    If lngRetornaValor Then
        blnEscribeParametroFicheroINI = True
    Else
        blnEscribeParametroFicheroINI = False
    End If

End Function

''' <summary>
''' Maps each enuColores member to a System.Drawing colour by name, so reordering the enum does not
''' change this mapping. All 21 members have a case, so DarkOrange is returned only for integer
''' values outside the enum.
''' </summary>
Public Function clrNumeroColor(ByVal udtColor As enuColores) As Color

    Select Case udtColor
        Case enuColores.gRED
            Return Color.Red
        Case enuColores.gBLUE
            Return Color.Blue
        Case enuColores.gGREEN
            Return Color.Green
        Case enuColores.gCYAN
            Return Color.Cyan
        Case enuColores.gSalmon
            Return Color.Salmon
        Case enuColores.gDarkBLUE
            Return Color.DarkBlue
        Case enuColores.gLIGHTGREEN
            Return Color.LightGreen
        Case enuColores.gDarkCYAN
            Return Color.DarkCyan
        Case enuColores.gDarkRed
            Return Color.DarkRed
        Case enuColores.gMAGENTA
            Return Color.Magenta
        Case enuColores.gBROWN
            Return Color.Brown
        Case enuColores.gGRAY
            Return Color.Gray
        Case enuColores.gDarkGray
            Return Color.DarkGray
        Case enuColores.gYELLOW
            Return Color.Yellow
        Case enuColores.gWHITE
            Return Color.White
        Case enuColores.gPaleTurquoise
            Return Color.PaleTurquoise
        Case enuColores.gPALEGREEN
            Return Color.PaleGreen
        Case enuColores.gCadetBlue
            Return Color.CadetBlue
        Case enuColores.gBLACK
            Return Color.Black
        Case enuColores.gLIGHTBLUE
            Return Color.LightBlue
        Case enuColores.gLIGHTCYAN
            Return Color.LightCyan
        Case Else
            Return Color.DarkOrange
    End Select

End Function


End Module
