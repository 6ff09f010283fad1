Imports System.IO
Imports V15_LibClasesVB

' Ficheros INI leídos y escritos por modModuloGeneral (kernel32 lo sustituye stubs/native/kernel32.c)
Public Class IniTests

    ' Carpeta nueva para cada prueba, escrita con '\' como la construye el código
    Private Shared Function strCarpeta() As String
        Dim strRuta As String = Path.Combine(Path.GetTempPath(), "IniTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strRuta)
        Return strRuta
    End Function

    <Fact>
    Public Sub Escribe_ClaveEnFicheroConOtrasSecciones_SeLeeIgual()
        Dim strFichero As String = strCarpeta() & "\Configuracion.ini"
        File.WriteAllText(strFichero.Replace("\", "/"), "[General]" & vbCrLf & "Nivel Log=2" & vbCrLf & vbCrLf & "[Datos Finales]" & vbCrLf & "Fin Grabación=2024_01_29_10_18_00" & vbCrLf)

        Assert.True(blnEscribeParametroFicheroINI("General", "Versión", strFichero, "Versión 1.0"))
        Assert.True(blnEscribeParametroFicheroINI("Gráfico", "Título", strFichero, "Señal"))

        ' Sin distinguir mayúsculas, como lo leen 002 y 007 ("versión")
        Assert.Equal("Versión 1.0", fntLeeParametroFicheroINI("General", "versión", strFichero))
        Assert.Equal("Señal", fntLeeParametroFicheroINI("Gráfico", "Título", strFichero))
        Assert.Equal("2", fntLeeParametroFicheroINI("General", "Nivel Log", strFichero))
        Assert.Equal("2024_01_29_10_18_00", fntLeeParametroFicheroINI("Datos Finales", "Fin Grabación", strFichero))

        ' Reescribir sustituye el valor
        Assert.True(blnEscribeParametroFicheroINI("General", "Nivel Log", strFichero, "3"))
        Assert.Equal("3", fntLeeParametroFicheroINI("General", "Nivel Log", strFichero))
    End Sub

    <Fact>
    Public Sub Lee_ClaveQueNoExiste_DevuelveVacio()
        Dim strFichero As String = strCarpeta() & "\Configuracion.ini"
        File.WriteAllText(strFichero.Replace("\", "/"), "[General]" & vbCrLf & "Nivel Log=2" & vbCrLf)

        Assert.Equal("", fntLeeParametroFicheroINI("General", "Guarda Configuración", strFichero))
        Assert.Equal("", fntLeeParametroFicheroINI("Visualiza-General", "Nivel Log", strFichero))
    End Sub

    <Fact>
    Public Sub Lee_FicheroEscritoConPrintLineYRutaConBarraInvertida()
        Dim strFichero As String = String.Format("{0}\{1}", strCarpeta(), "Generador.SimNeurona")
        Dim intFichero As Integer = FreeFile()

        FileOpen(intFichero, strFichero, OpenMode.Output)
        PrintLine(intFichero, "[Generador 01]")
        PrintLine(intFichero, "t0=1,5")
        PrintLine(intFichero, "Periodo Activo=1")
        PrintLine(intFichero, "")
        FileClose(intFichero)

        Assert.Equal("1,5", fntLeeParametroFicheroINI("Generador 01", "t0", strFichero))
        Assert.Equal("1", fntLeeParametroFicheroINI("Generador 01", "Periodo Activo", strFichero))
    End Sub

End Class
