Option Strict On
Option Explicit On 

''' <summary>
''' Reads, validates and rewrites an INI-style licence file. Each failed check adds a message to the
''' caller's clsError and stops. A licence passes only if the generator version, product
''' description, cipher hash and decrypted product code all match.
''' </summary>
Public Class clsSeguridad

#Region "Declaraciones"

    ''' <summary>
    ''' Prefix for every message this class adds to clsError. The method name follows it.
    ''' </summary>
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsSeg"
    ''' <summary>
    ''' Must equal the [Generador] Versión value of any file read, and is written back into every
    ''' file this class produces.
    ''' </summary>
    Private Const CONST_VERSION_COMPONENTE As String = "4.0"
    Private Const CONST_CLAVE_ENCRIPTAR_SIMPLE As String = "VeRsIoN4.0"

    ''' <summary>
    ''' Shared by both licence methods. Its KeyString is set back to the same constant before each
    ''' decryption, so decryption uses the key the object was built with.
    ''' </summary>
    Private clsEncrypt As New clsEncryptSimple(CONST_CLAVE_ENCRIPTAR_SIMPLE)
    Private clsHash As New clsHash
    Private strClaveAplicacion As String
    Private blnCaducada As Boolean

    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
        ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer
#End Region
#Region "Procedimientos Públicos"

    ''' <summary>
    ''' Lets the user pick a .lic file and validates it. It then writes
    ''' strDirectorioInicial\strFicheroRegistro with the decrypted data plus today's date,
    ''' re-encrypted and re-hashed, which blnLicenciaEntrada reads later. Cancelling the dialog does
    ''' nothing and reports no error.
    ''' </summary>
    Public Sub subLicenciaAplica(ByRef clsError As clsError, _
                                    ByVal strDirectorioInicial As String, _
                                    ByVal strFicheroRegistro As String, _
                                    ByVal strProductoCodigo As String, _
                                    ByVal strProductoDescripcion As String)

        Dim dtmLicenciaDatosFechaFin As Date
        Dim dlgAbrir As New OpenFileDialog
        Dim strLicenciaTravesHash As String
        Dim strLicenciaTraves As String
        Dim strLicenciaDatos As String
        Dim strLicenciaDatosProducto As String
        Dim strLicenciaDatosAtributos As String
        Dim strLicenciaDatosClave As String
        Dim strLicenciaEncriptada As String
        Dim strLicenciaHash As String
        Dim objWriteIni As IO.StreamWriter
        Dim frmMsgBox As frmMensaje

        Try

            With dlgAbrir
                .Title = "Abre el fichero con los datos de la Licencia"
                .Filter = "Fichero de licencia (*.lic)|*.lic"
                .InitialDirectory = strDirectorioInicial
                ' The key is looked up as "versión" while the writer uses "Versión". The profile
                ' API matches key names case-insensitively, so both forms read the same entry.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    'Se valida el generador del fichero
                    If fntLeeParametroFicheroINI("Generador", "versión", .FileName) <> CONST_VERSION_COMPONENTE Then
                        Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: Fichero no válido")
                        Exit Sub
                    End If

                    'Se valida el producto
                    If fntLeeParametroFicheroINI("Aplicación", "Producto", .FileName) <> strProductoDescripcion Then
                        Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: Producto no válido")
                        Exit Sub
                    End If

                    'Se comprueba la licencia de entrada
                    strLicenciaTravesHash = fntLeeParametroFicheroINI("Licencia", "Clave", .FileName)

                    'No hay licencia grabada
                    If strLicenciaTravesHash = "" Then
                        Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: Clave licencia no válida")
                        Exit Sub
                    End If

                    ' Clave has the form cipher#hash, and text after the first "#" is taken as the
                    ' hash. Example: "XYZ#H1" gives cipher "XYZ" and hash "H1". With no "#",
                    ' IndexOf returns -1 and Substring(0, -1) throws, so the Catch reports the
                    ' exception text instead of a specific message.
                    strLicenciaTraves = strLicenciaTravesHash.Substring(0, strLicenciaTravesHash.IndexOf("#"))
                    strLicenciaHash = strLicenciaTravesHash.Substring(strLicenciaTravesHash.IndexOf("#") + 1)

                    'Contrastación del hash
                    If strLicenciaHash <> clsHash.strHash(strLicenciaTraves) Then
                        Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: Número de licencia no válido")
                        Exit Sub
                    Else 'Número de licencia correcto, comprueba el resto de datos
                        ' Sets the key again before decrypting, so any earlier assignment to
                        ' KeyString cannot change the result.
                        clsEncrypt.KeyString = CONST_CLAVE_ENCRIPTAR_SIMPLE
                        strLicenciaDatos = clsEncrypt.strDesEncripta(strLicenciaTraves)

                        ' Fixed layout of the decrypted text, 1-based for Mid: characters 1-3 are
                        ' the product code, 4-10 the attributes, 11-12 the key field and 13-22 the
                        ' end date. Shorter text yields shorter or empty pieces. An unparsable
                        ' date makes CDate throw into the Catch, since CDate follows the current
                        ' culture.
                        strLicenciaDatosProducto = Mid(strLicenciaDatos, 1, 3)
                        strLicenciaDatosAtributos = Mid(strLicenciaDatos, 4, 7)
                        strLicenciaDatosClave = Mid(strLicenciaDatos, 11, 2)
                        dtmLicenciaDatosFechaFin = CDate(Mid(strLicenciaDatos, 13, 10))

                        'Se valida el producto
                        If strLicenciaDatosProducto <> strProductoCodigo Then
                            ' Past this check the licence is accepted. The code below appends
                            ' today's date as dd/MM/yyyy to the whole decrypted text, so a
                            ' 22-character payload becomes 32 characters, with the start date at
                            ' positions 23-32.
                            Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: No hay correspondencia de productos")
                            Exit Sub
                        End If

                        'Graba el registro con la nueva fecha de inicio
                        strLicenciaEncriptada = clsEncrypt.strEncripta(strLicenciaDatos & Now.Date.ToString("dd/MM/yyyy"))
                        ' The hash is taken over the new cipher text. This matches how both
                        ' methods verify, by hashing the part before "#".
                        strLicenciaHash = clsHash.strHash(strLicenciaEncriptada)
                        ' Overwrites any existing registration file (append is False) in UTF-16,
                        ' with the same three sections the readers check.
                        objWriteIni = New IO.StreamWriter(String.Format("{0}\{1}", strDirectorioInicial, strFicheroRegistro), False, System.Text.Encoding.Unicode)
                        objWriteIni.WriteLine("[Generador]")
                        objWriteIni.WriteLine("Versión={0}", CONST_VERSION_COMPONENTE)
                        objWriteIni.WriteLine("")
                        objWriteIni.WriteLine("[Aplicación]")
                        objWriteIni.WriteLine("Producto={0}", strProductoDescripcion)
                        objWriteIni.WriteLine("")
                        objWriteIni.WriteLine("[Licencia]")
                        objWriteIni.WriteLine("Clave={0}#{1}", strLicenciaEncriptada, strLicenciaHash)
                        objWriteIni.Flush()
                        objWriteIni.Close()

                        ' Shown only after the file is closed, so success means the registration
                        ' file has been fully written.
                        frmMsgBox = New frmMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica", "El proceso de registro ha finalizado correctamente, inicie la aplicación para su uso", frmMensaje.enuTiposMensajes.gAceptar)
                        frmMsgBox.ShowDialog()

                    End If
                End If
            End With

        Catch ex As Exception
            ' Any exception ends here as a message and nothing is rethrown. This covers a missing
            ' "#", an unparsable date and an I/O failure.
            Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaAplica: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation before deleting the registration file, and cancelling does nothing. A
    ''' missing file is reported through clsError, not thrown.
    ''' </summary>
    Public Sub subLicenciaBorra(ByRef clsError As clsError, _
                                    ByVal strDirectorioInicial As String, _
                                    ByVal strFicheroRegistro As String)

        Dim frmMsgBox As frmMensaje

        frmMsgBox = New frmMensaje("Con esta acción borra todos los datos de la licencia.", "¿Desea hacerlo?", frmMensaje.enuTiposMensajes.gAceptarCancelar)

        Try

            If frmMsgBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                If IO.File.Exists(String.Format("{0}\{1}", strDirectorioInicial, strFicheroRegistro)) Then
                    IO.File.Delete(String.Format("{0}\{1}", strDirectorioInicial, strFicheroRegistro))
                Else
                    Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaBorra: No hay licencia que borrar")
                End If
            End If

        Catch ex As Exception
            Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLicenciaBorra: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the file written by subLicenciaAplica and returns True only when every check
    ''' passes. In that case the ByRef arguments hold the decrypted fields, and the file is
    ''' rewritten with today's date as the new start date. On failure it returns False with a
    ''' message in clsError, and the ByRef values may be partly set.
    ''' </summary>
    Public Function blnLicenciaEntrada(ByRef clsError As clsError, _
                                        ByVal strDirectorioInicial As String, _
                                        ByVal strFicheroRegistro As String, _
                                        ByVal strProductoCodigo As String, _
                                        ByVal strProductoDescripcion As String, _
                                        ByRef strLicenciaDatosProducto As String, _
                                        ByRef strLicenciaDatosAtributos As String, _
                                        ByRef strLicenciaDatosClave As String, _
                                        ByRef dtmLicenciaDatosFechaInicio As Date, _
                                        ByRef dtmLicenciaDatosFechaFin As Date) As Boolean

        Dim strFichero As String = String.Format("{0}\{1}", strDirectorioInicial, strFicheroRegistro)
        Dim strLicenciaTravesHash As String
        Dim strLicenciaTraves As String
        Dim strLicenciaDatos As String
        Dim strLicenciaEncriptada As String
        Dim strLicenciaHash As String
        Dim objWriteIni As IO.StreamWriter

        ' Each Exit Function and the Catch leave this False. Only the last statement of the Try
        ' sets True.
        blnLicenciaEntrada = False

        Try

            'Se comprueba la licencia de entrada
            If Not IO.File.Exists(strFichero) Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: No hay licencia")
                Exit Function
            End If

            'Se valida el generador del fichero
            If fntLeeParametroFicheroINI("Generador", "versión", strFichero) <> CONST_VERSION_COMPONENTE Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Fichero no válido")
                Exit Function
            End If

            'Se valida el producto
            If fntLeeParametroFicheroINI("Aplicación", "Producto", strFichero) <> strProductoDescripcion Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Producto no válido")
                Exit Function
            End If

            strLicenciaTravesHash = fntLeeParametroFicheroINI("Licencia", "Clave", strFichero)

            'No hay licencia grabada
            If strLicenciaTravesHash = "" Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Clave licencia no válida")
                Exit Function
            End If

            ' Same cipher#hash split as in subLicenciaAplica. A value without "#" throws into the
            ' Catch.
            strLicenciaTraves = strLicenciaTravesHash.Substring(0, strLicenciaTravesHash.IndexOf("#"))
            strLicenciaHash = strLicenciaTravesHash.Substring(strLicenciaTravesHash.IndexOf("#") + 1)

            'Contrastación del hash
            If strLicenciaHash <> clsHash.strHash(strLicenciaTraves) Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Número de licencia no válido")
                Exit Function
            End If

            clsEncrypt.KeyString = CONST_CLAVE_ENCRIPTAR_SIMPLE
            strLicenciaDatos = clsEncrypt.strDesEncripta(strLicenciaTraves)

            strLicenciaDatosProducto = Mid(strLicenciaDatos, 1, 3)
            strLicenciaDatosAtributos = Mid(strLicenciaDatos, 4, 7)
            strLicenciaDatosClave = Mid(strLicenciaDatos, 11, 2)
            ' Characters 23-32 hold the date appended at the last successful write, and 13-22 hold
            ' the end date.
            dtmLicenciaDatosFechaInicio = CDate(Mid(strLicenciaDatos, 23, 10))
            dtmLicenciaDatosFechaFin = CDate(Mid(strLicenciaDatos, 13, 10))

            'Se comprueba que la fecha de inicio no sea mayor que la actual
            If dtmLicenciaDatosFechaInicio > Now.Date Then
                ' Every successful run stores today's date as the start date. A stored date later
                ' than today therefore means the clock now reads earlier than at the last
                ' successful run.
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Fecha del sistema modificada")
                Exit Function
            End If

            'Se comprueba que la fecha actual no sea mayor que la fecha de fin de la licencia
            If dtmLicenciaDatosFechaFin < Now.Date Then
                ' The end date itself still passes. When the end date equals today, FechaFin <
                ' today is False.
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: Es necesario renovar la licencia")
                Exit Function
            End If

            'Se valida el producto
            If strLicenciaDatosProducto <> strProductoCodigo Then
                Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: No hay correspondencia de productos")
                Exit Function
            End If

            'Graba el registro con la nueva fecha de inicio
            strLicenciaEncriptada = clsEncrypt.strEncripta(Mid(strLicenciaDatos, 1, 22) & Now.Date.ToString("dd/MM/yyyy"))
            ' The cipher above keeps characters 1-22 and replaces the old start date with today's.
            ' The text stays 32 characters long, and the stored start date moves forward on each
            ' successful entry.
            strLicenciaHash = clsHash.strHash(strLicenciaEncriptada)
            ' Rewrites the file with the same structure, so the next call validates the new cipher
            ' and hash.
            objWriteIni = New IO.StreamWriter(String.Format("{0}\{1}", strDirectorioInicial, strFicheroRegistro), False, System.Text.Encoding.Unicode)
            objWriteIni.WriteLine("[Generador]")
            objWriteIni.WriteLine("Versión={0}", CONST_VERSION_COMPONENTE)
            objWriteIni.WriteLine("")
            objWriteIni.WriteLine("[Aplicación]")
            objWriteIni.WriteLine("Producto={0}", strProductoDescripcion)
            objWriteIni.WriteLine("")
            objWriteIni.WriteLine("[Licencia]")
            objWriteIni.WriteLine("Clave={0}#{1}", strLicenciaEncriptada, strLicenciaHash)
            objWriteIni.Flush()
            objWriteIni.Close()
            ' Set only after the rewrite completes. A write failure goes to the Catch and leaves
            ' the result False.
            blnLicenciaEntrada = True

        Catch ex As Exception
            Call clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " blnLicenciaEntrada: " & ex.Message)
        End Try

    End Function


#End Region
End Class
