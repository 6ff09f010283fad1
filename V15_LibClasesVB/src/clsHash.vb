Imports System.Text
Imports System.Security.Cryptography

Public Class clsHash

    '-----------------------------------------------------------------
    ' Method:       ConvertStringToByteArray    ->  Convertir una cadena string en un array de bytes
    ' Argumentos:   strCadena                   - > Cadena a convertir             
    ' Valor devuelto    array de bytes
    ' Dependencias      System.Text
    ' Observaciones     
    '-----------------------------------------------------------------
    Private Function ConvertStringToByteArray(ByVal strCadena As String) As Byte()
        ' Text is encoded as UTF-16 little-endian, two bytes per character, so the hash differs
        ' from one over UTF-8 text. A Nothing string throws here.
        Return (New UnicodeEncoding).GetBytes(strCadena)
    End Function

    '-----------------------------------------------------------------
    ' Method:       strHash                     ->  Generacion de hash para una cadena
    ' Argumentos:   strCadena                   - > Cadena hash             
    ' Valor devuelto    hash generado
    ' Dependencias      System.Secutiy.Cryptography
    ' Observaciones     
    '-----------------------------------------------------------------
    Public Function strHash(ByRef strCadena As String) As String
        ' Declaracion de variables locales
        Dim byteConvertido() As Byte
        Dim byteHash() As Byte
        Dim intPos As Integer
        Dim strResultado As String

        ' Convertir string en array de bytes
        byteConvertido = ConvertStringToByteArray(strCadena)
        ' Crear el hash
        Using objSha As New SHA1CryptoServiceProvider()
            byteHash = objSha.ComputeHash(byteConvertido)
        End Using
        ' Convertir el array de byte en string hexagecimal
        strResultado = ""
        For intPos = 0 To byteHash.Length - 1
            ' Hex omits leading zeros: byte 10 gives "A", not "0A". The 20-byte SHA-1 therefore
            ' yields 20 to 40 characters and only matches hashes built this same way.
            strResultado = strResultado & Hex(byteHash(intPos))
        Next
        Return strResultado
    End Function
End Class
