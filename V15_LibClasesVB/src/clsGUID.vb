''' <summary>
''' Produces a new random GUID as an uppercase string.
''' </summary>
Public Class clsGUID
    ' Generar Guid.
    Public Function strGetGUID() As String
        Return System.Guid.NewGuid().ToString().ToUpper
    End Function
End Class
