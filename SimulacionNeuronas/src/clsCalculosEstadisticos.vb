'-----------------------------------------------------------------
' COMENTARIOS DE LA CLASE
'-----------------------------------------------------------------
' Descripcion:  procesos estadísticos; en esta aplicación sólo se usan
'               los tipos de resultado que presenta frmResultadosEstadisticos
' Dependencias: No
'-----------------------------------------------------------------
Public Class clsCalculosEstadisticos

    ''' <summary>
    ''' Tipo de resultado que muestra la ventana de resultados estadísticos.
    ''' </summary>
    Public Enum enuResultadosEstadisticos
        enuBasicos
        enuHistogramas
        enuRegresionLineal
        enuCuantiles
        enuGrubbs
        enuContrasteMedia
        enuCompararMedias
        enuComparaVarianzas
        enuUnifactorial
        enuBifactorialSinReplicas
    End Enum

End Class
