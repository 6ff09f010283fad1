Imports V15_LibClasesVB

'-----------------------------------------------------------------
' COMENTARIOS DEL MÓDULO
'-----------------------------------------------------------------
' Descripcion:  arranque de Hamster: directorio de datos, imágenes,
'               licencia y ventana principal (frmPrincipal)
' Dependencias: modDeclaracionesPlataforma, V15_LibClasesVB
'-----------------------------------------------------------------
Public Module modPrincipal

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "modPrin"

    '-----------------------------------------------------------------
    ' Method:       Main
    ' Descripcion:  crea la ventana principal y ejecuta la aplicación;
    '               los errores del arranque se muestran con frmError
    '-----------------------------------------------------------------
    Public Sub Main()

        Dim clsError As New clsError
        Dim frmP As frmPrincipal

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        frmP = frmPrincipalInicia(clsError)

        If clsError.proHayErrores Then
            Dim frmE As New frmError
            frmE.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " Main", clsError)
        End If

        ' sin ventana (licencia rechazada o fallo al crearla) no hay aplicación
        If frmP IsNot Nothing Then Application.Run(frmP)

    End Sub

    '-----------------------------------------------------------------
    ' Method:       frmPrincipalInicia
    ' Descripcion:  prepara lo que el constructor de frmPrincipal espera
    '               (gstrDirectorioDatos, gclsImagenes, licencia) y la crea
    ' Devuelve:     la ventana principal, o Nothing si la licencia se rechaza
    '-----------------------------------------------------------------
    Public Function frmPrincipalInicia(ByRef clsError As clsError) As frmPrincipal

        Try
            ' Directorio de datos: Mis Documentos\Prácticas Datos\Hamster V3.0
            gstrDirectorioDatos = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & CONST_DIRECTORIO_PRACTICAS
            IO.Directory.CreateDirectory(gstrDirectorioDatos & CONST_DIRECTORIO_BUFFER)
            IO.Directory.CreateDirectory(gstrDirectorioDatos & CONST_LOG_DIRECTORIO)

            ' Imágenes de la aplicación
            gclsImagenes = New clsImagenes(gstrDirectorioInicial & CONST_DIRECTORIO_ICONOS, clsError)

            ' Licencia
            If CONST_LICENCIA_ACTIVA Then
                If Not gclsLicencia.blnLicenciaEntrada(clsError, gstrDirectorioInicial, CONST_LICENCIA_FICHERO_REGISTRO, _
                                                       CONST_LICENCIA_PRODUCTO_CODIGO, CONST_LICENCIA_PRODUCTO_DESCRIPCION, _
                                                       gstrLicenciaProducto, gstrLicenciaAtributos, gstrLicenciaClave, _
                                                       gdtmLicenciaFechaInicio, gdtmLicenciaFechaFin) Then
                    Return Nothing
                End If
            Else
                ' Licencia de desarrollo: producto propio y adquisición disponible ("A" en el
                ' segundo carácter de los atributos)
                gstrLicenciaProducto = CONST_LICENCIA_PRODUCTO_CODIGO
                gstrLicenciaAtributos = "0A00000"
                gstrLicenciaClave = "00"
                gdtmLicenciaFechaInicio = Now.Date
                gdtmLicenciaFechaFin = Date.MaxValue.Date
            End If

            Return New frmPrincipal(clsError)

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " frmPrincipalInicia: " & ex.Message)
            Return Nothing
        End Try

    End Function

End Module
