Option Strict On
Option Explicit On

Imports System.Text

Public Class clsEncryptSimple

    '-----------------------------------------------------------------
    ' COMENTARIOS DE LA CLASE
    '-----------------------------------------------------------------
    ' Descripcion:  encriptación simple con clave. Cada carácter se
    '               combina (XOR) con el carácter de la clave que le
    '               corresponde y con su posición, y se escribe como 4
    '               dígitos hexadecimales: el texto encriptado es una
    '               sola línea (0-9, A-F), válida como valor de un INI
    ' Dependencias: clsSeguridad (licencias)
    '-----------------------------------------------------------------

    Private _strClave As String

    Public Sub New(ByVal strClave As String)
        KeyString = strClave
    End Sub

    ' Clave de encriptación (no vacía)
    Public Property KeyString() As String
        Get
            Return _strClave
        End Get
        Set(ByVal Value As String)
            If String.IsNullOrEmpty(Value) Then Throw New ArgumentException("clsEncryptSimple: clave vacía")
            _strClave = Value
        End Set
    End Property

    ' Código que se combina con el carácter de la posición intPosicion
    Private Function intMascara(ByVal intPosicion As Integer) As Integer
        Return (AscW(_strClave.Chars(intPosicion Mod _strClave.Length)) + intPosicion * 31) And &HFFFF
    End Function

    ' Encripta strTexto
    Public Function strEncripta(ByVal strTexto As String) As String
        Dim sbResultado As New StringBuilder(strTexto.Length * 4)

        For intPosicion As Integer = 0 To strTexto.Length - 1
            sbResultado.Append((AscW(strTexto.Chars(intPosicion)) Xor intMascara(intPosicion)).ToString("X4"))
        Next
        Return sbResultado.ToString
    End Function

    ' Desencripta un texto de strEncripta con la misma clave
    Public Function strDesEncripta(ByVal strTexto As String) As String
        Dim sbResultado As New StringBuilder(strTexto.Length \ 4)

        If strTexto.Length Mod 4 <> 0 Then Throw New FormatException("clsEncryptSimple: texto encriptado no válido")
        For intPosicion As Integer = 0 To strTexto.Length \ 4 - 1
            sbResultado.Append(ChrW(Convert.ToInt32(strTexto.Substring(intPosicion * 4, 4), 16) Xor intMascara(intPosicion)))
        Next
        Return sbResultado.ToString
    End Function

End Class
