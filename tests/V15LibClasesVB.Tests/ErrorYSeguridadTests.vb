Imports V15_LibClasesVB

' Rechazos de la licencia (ninguna prueba crea una licencia válida)
Public Class ErrorYSeguridadTests

    <Fact>
    Public Sub Licencia_RechazaSinRegistroYConClaveAlterada()
        Dim clsSeguridad As New clsSeguridad
        Dim clsError As New clsError
        ' A fresh GUID-named folder under the temp path means no licence file exists for the first
        ' call.
        Dim strDirectorio As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
        Dim strProducto As String = "", strAtributos As String = "", strClave As String = ""
        Dim dtmInicio, dtmFin As Date

        ' The folder is empty, so the call must return False and report the missing licence. The
        ' ByRef product, attribute, key and date variables only receive values, and the second
        ' call reuses them.
        Assert.False(clsSeguridad.blnLicenciaEntrada(clsError, strDirectorio, "V4.0-Licencia.ini", "001", "Simulación Neuronas",
                                                     strProducto, strAtributos, strClave, dtmInicio, dtmFin))
        Assert.Contains("No hay licencia", clsError.proTextoMensajes)

        ' Registro con el formato del programa (UTF-16) cuyo hash no corresponde a la clave
        clsError.subBorraMensajesError()
        ' Encoding.Unicode writes UTF-16 with a byte-order mark, matching the program's registry
        ' format, so this call is expected to fail at the key check with a different message.
        IO.File.WriteAllText(IO.Path.Combine(strDirectorio, "V4.0-Licencia.ini"),
                             "[Generador]" & vbCrLf & "Versión=4.0" & vbCrLf & vbCrLf & "[Aplicación]" & vbCrLf &
                             "Producto=Simulación Neuronas" & vbCrLf & vbCrLf & "[Licencia]" & vbCrLf & "Clave=0041#1234" & vbCrLf,
                             Text.Encoding.Unicode)
        Assert.False(clsSeguridad.blnLicenciaEntrada(clsError, strDirectorio, "V4.0-Licencia.ini", "001", "Simulación Neuronas",
                                                     strProducto, strAtributos, strClave, dtmInicio, dtmFin))
        Assert.Contains("Número de licencia no válido", clsError.proTextoMensajes)
        ' A recursive delete also removes the licence file written above.
        IO.Directory.Delete(strDirectorio, True)
    End Sub

End Class
