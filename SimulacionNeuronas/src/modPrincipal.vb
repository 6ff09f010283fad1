Imports V15_LibClasesVB

'-----------------------------------------------------------------
' COMENTARIOS DEL MÓDULO
'-----------------------------------------------------------------
' Descripcion:  arranque de Simulación Neuronas: línea de comandos,
'               directorio de datos, licencia, imágenes y ventana
'               principal (frmMDIPrincipal)
' Dependencias: modDeclaracionesPlataforma, V15_LibClasesVB
'-----------------------------------------------------------------
Public Module modPrincipal

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "modPrin"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar la aplicación"

    '-----------------------------------------------------------------
    ' Method:       Main
    ' Descripcion:  crea la ventana principal y ejecuta la aplicación;
    '               los errores del arranque se muestran con frmError
    '-----------------------------------------------------------------
    Public Sub Main()

        Dim clsError As New clsError
        Dim frmPrincipal As frmMDIPrincipal

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        frmPrincipal = frmMDIPrincipalInicia(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERR_1, clsError)
        End If

        ' Sin ventana (licencia rechazada o fallo al crearla) no hay aplicación
        If frmPrincipal IsNot Nothing Then Application.Run(frmPrincipal)

    End Sub

    '-----------------------------------------------------------------
    ' Method:       frmMDIPrincipalInicia
    ' Descripcion:  prepara lo que el constructor de frmMDIPrincipal espera
    '               (gstrLineaComandos, gstrDirectorioDatos, licencia,
    '               gclsImagenes) y la crea
    ' Devuelve:     la ventana principal, o Nothing si la licencia se rechaza
    '-----------------------------------------------------------------
    Public Function frmMDIPrincipalInicia(ByRef clsError As clsError) As frmMDIPrincipal

        Dim strArgumentos() As String

        Try
            ' Fichero dado en la línea de comandos, con las barras "\" que el resto del
            ' código usa para separar el directorio del nombre
            strArgumentos = Environment.GetCommandLineArgs()
            gstrLineaComandos = String.Join(" ", strArgumentos, 1, strArgumentos.Length - 1).Replace("/", "\")

            ' Los controles de las neuronas buscan los iconos en el directorio actual
            IO.Directory.SetCurrentDirectory(gstrDirectorioInicial)

            ' Directorio de datos: Mis Documentos\Prácticas Datos\Simulación Neuronas V1.1
            gstrDirectorioDatos = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & CONST_DIRECTORIO_PRACTICAS
            IO.Directory.CreateDirectory(gstrDirectorioDatos)
            ' Directorios de la aplicación en los que se escribe
            IO.Directory.CreateDirectory(gstrDirectorioInicial & CONST_DIRECTORIO_LOG)
            IO.Directory.CreateDirectory(gstrDirectorioInicial & CONST_DIRECTORIO_BUFFER)
            IO.Directory.CreateDirectory(gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS)

            ' Licencia
            If CONST_LICENCIA_ACTIVA Then
                If Not gclsLicencia.blnLicenciaEntrada(clsError, gstrDirectorioInicial, CONST_LICENCIA_FICHERO_REGISTRO, _
                                                       CONST_LICENCIA_PRODUCTO_CODIGO, CONST_LICENCIA_PRODUCTO_DESCRIPCION, _
                                                       gstrLicenciaProducto, gstrLicenciaAtributos, gstrLicenciaClave, _
                                                       gdtmLicenciaFechaInicio, gdtmLicenciaFechaFin) Then
                    Return Nothing
                End If
            Else
                ' Licencia de desarrollo: todos los atributos activos ("X": todos los
                ' dispositivos en el primer carácter, todos los modos en el segundo)
                gstrLicenciaProducto = CONST_LICENCIA_PRODUCTO_CODIGO
                gstrLicenciaAtributos = "XXXXXXX"
                gstrLicenciaClave = ""
                gdtmLicenciaFechaInicio = Now.Date
                gdtmLicenciaFechaFin = Date.MaxValue.Date
            End If

            ' Imágenes de la aplicación (la ventana principal las usa en su constructor)
            gclsImagenes = New clsImagenes(gstrDirectorioInicial & CONST_DIRECTORIO_ICONOS, clsError)

            Return New frmMDIPrincipal(clsError)

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " frmMDIPrincipalInicia: " & ex.Message)
            Return Nothing
        End Try

    End Function

End Module
