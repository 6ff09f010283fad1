''' <summary>
''' Base de los generadores de funciones (lineal, radial y senoidal). Cada generador da el valor
''' de su función en un instante con sngProximoDato y edita sus parámetros con subPropiedades.
''' </summary>
Public MustInherit Class clsGeneradorFunciones

    '-----------------------------------------------------------------
    ' COMENTARIOS DE LA CLASE
    '-----------------------------------------------------------------
    ' Descripcion:  generador de funciones genérico
    ' Dependencias: clsError, clsImagenes (iconos de los diálogos)
    '-----------------------------------------------------------------

    Public Enum enuTipo
        gLineal
        gRadial
        gSenoidal
    End Enum

    Private _clsImagenes As clsImagenes
    Private _enuTipo As enuTipo

    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes, ByVal enuTipo As enuTipo)
        _clsImagenes = clsImagenes
        _enuTipo = enuTipo
    End Sub

    ' Imágenes que usan los diálogos de propiedades
    Protected ReadOnly Property proImagenes() As clsImagenes
        Get
            Return _clsImagenes
        End Get
    End Property

    ' Diálogo de propiedades del generador
    Public MustOverride Sub subPropiedades(ByRef clsError As clsError)

    ' Lee los parámetros de la sección strSeccion del fichero INI strFichero
    Public MustOverride Sub subConfiguracionLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal strSeccion As String)

    ' Añade los parámetros (clave=valor) al final de strFichero
    Public MustOverride Sub subConfiguracionGuarda(ByRef clsError As clsError, ByVal strFichero As String)

    ' Valor de la función en el instante sngTiempo
    Public MustOverride Function sngProximoDato(ByVal sngTiempo As Single) As Single

    ' Reinicia el estado (alternancia de inversión) antes de generar
    Public MustOverride Sub subIniciaGenerador()

End Class
