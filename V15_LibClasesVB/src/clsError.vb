Public Class clsError

    '-----------------------------------------------------------------
    ' COMENTARIOS DE LA CLASE
    '-----------------------------------------------------------------
    ' Descripcion:  acumulador de mensajes de error de la aplicación
    ' Dependencias: frmError (muestra proTextoMensajes)
    '-----------------------------------------------------------------

    Private colMensajes As New List(Of String)

    ' Añade un mensaje de error
    Public Overloads Sub subAnadeMensaje(ByVal strMensaje As String)
        colMensajes.Add(strMensaje)
    End Sub

    ' Añade el mensaje de una excepción
    Public Overloads Sub subAnadeMensaje(ByVal expExcepcion As Exception)
        colMensajes.Add(expExcepcion.Message)
    End Sub

    ' Borra los mensajes acumulados
    Public Sub subBorraMensajesError()
        colMensajes.Clear()
    End Sub

    Public ReadOnly Property proHayErrores() As Boolean
        Get
            Return colMensajes.Count > 0
        End Get
    End Property

    ' Todos los mensajes, uno por línea
    Public ReadOnly Property proTextoMensajes() As String
        Get
            Return String.Join(vbCrLf, colMensajes.ToArray)
        End Get
    End Property

End Class
