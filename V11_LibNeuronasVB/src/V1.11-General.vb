Imports System.Drawing

Module modGeneral
    'Methods
    'dblGeneralFrecuenciaCargaMaximaCondensador: double (dblFrecuencia:double)
    'Files
    'Calculates the maximum frequency charge from the capacitor

    'Methods
    'dblGeneralValorEntradaFrecuencia: double (dblValorEntrada:double)
    'Files
    'Calculates the entry frequency value of a neuron

    'Methods
    'strGeneralTipoLetraTexto: string (fntTipoLetra:Font)
    'fntGeneralTextoTipoLetra: Font (strTipoLetra:string)
    'Files
    'Manages the font text

    'Attributes and constants
    'CONST_GENERAL_MAXIMAS_PULSACIONES: single
    'CONST_GENERAL_MAXIMA_AMPLITUD_CARGA_CONDENSADOR: single
    'Files
    'Contains the general attributes

    'Constants
    'CONST_TENSION_VALOR_CERO_ESCALA: single
    'Files
    'Contains the default values

    Public Const CONST_GENERAL_MAXIMAS_PULSACIONES As Single = 600
    Public Const CONST_GENERAL_MAXIMA_AMPLITUD_CARGA_CONDENSADOR As Single = 20
    Public Const CONST_TENSION_VALOR_CERO_ESCALA As Single = -80

    ''' <summary>
    ''' Linear with no clamping: 300 gives 300 / 600 * 20 = 10, and 600 gives 20.
    ''' </summary>
    Public Function dblGeneralFrecuenciaCargaMaximaCondensador(dblFrecuencia As Double) As Double
        'Calculates the maximum frequency charge from the capacitor

        'Objects
        'dblFrecuencia: double

        Return dblFrecuencia /
        CONST_GENERAL_MAXIMAS_PULSACIONES *
        CONST_GENERAL_MAXIMA_AMPLITUD_CARGA_CONDENSADOR
    End Function

    ''' <summary>
    ''' Voltage offset from -80 is scaled to frequency: -80 gives 0, and -70 gives 600 * 10 / 20 =
    ''' 300.
    ''' </summary>
    Public Function dblGeneralValorEntradaFrecuencia(dblValorEntrada As Double) As Double
        'Calculates the entry frequency value of a neuron

        'Objects
        'dblValorEntrada: double

        Return CONST_GENERAL_MAXIMAS_PULSACIONES *
        (dblValorEntrada - CONST_TENSION_VALOR_CERO_ESCALA) /
        CONST_GENERAL_MAXIMA_AMPLITUD_CARGA_CONDENSADOR
    End Function

    ''' <summary>
    ''' GdiVerticalFont is written as CInt of a Boolean, so -1 or 0, and CBool reads either back.
    ''' Size is formatted with the current culture, so the text must be read under the same culture.
    ''' </summary>
    Public Function strGeneralTipoLetraTexto(fntTipoLetra As Font) As String
        'Manages the font text

        'GdiCharSet: Gets a byte value that specifies the GDI character
        'set that best matches this Font.

        Return fntTipoLetra.Name & "~" &
        fntTipoLetra.Size & "~" &
        CInt(fntTipoLetra.Style).ToString & "~" &
        CInt(fntTipoLetra.Unit).ToString & "~" &
        CInt(fntTipoLetra.GdiCharSet).ToString & "~" &
        CInt(fntTipoLetra.GdiVerticalFont)
    End Function

    Public Function fntGeneralTextoTipoLetra(strTipoLetra As String) As Font
        'Manages the font text

        'Objects
        'a_stArguments: string()

        Dim a_stArguments() As String
        a_stArguments = strTipoLetra.Split("~"c)

        ' Fields are read in the order strGeneralTipoLetraTexto writes them: name, size, style,
        ' unit, charset, vertical flag. Text with fewer than six fields throws.
        Return New Font(a_stArguments(0),
        CSng(a_stArguments(1)),
        CType(CInt(a_stArguments(2)), FontStyle),
        CType(CInt(a_stArguments(3)), GraphicsUnit),
        CByte(a_stArguments(4)),
        CBool(a_stArguments(5)))
    End Function
End Module
