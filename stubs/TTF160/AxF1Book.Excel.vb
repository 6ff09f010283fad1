'-----------------------------------------------------------------
' SUSTITUTO del control ActiveX "Formula One": escritura y lectura
' de libros Excel 97 (.xls) de AxF1Book.
'-----------------------------------------------------------------
Namespace AxTTF160

    Partial Class AxF1Book

        Private Sub subEscribeExcel(ByVal strRuta As String)
            Throw New NotSupportedException("Excel 97 aún no disponible")
        End Sub

        Private Sub subLeeExcel(ByVal strRuta As String)
            Throw New NotSupportedException("Excel 97 aún no disponible")
        End Sub

    End Class

End Namespace
