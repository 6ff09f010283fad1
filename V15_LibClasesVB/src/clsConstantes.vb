''' <summary>
''' Constantes compartidas por las herramientas de datos.
''' </summary>
Public Class clsConstantes

    ' Columnas de la hoja de datos (índice de columna, empezando en 1)
    Public Enum enuColumnasExcel
        FECHA = 1       'Fecha y hora de la muestra
    End Enum

End Class
