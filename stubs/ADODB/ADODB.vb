Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

'*******************************************************************************************
' Sustituto de ADODB (COM, proveedor Jet 4.0) para frmHerramientasAccess (005), que no se
' puede tener bajo Mono. Sólo los miembros que usa la herramienta; el trabajo lo hace SQLite
' (Mono.Data.Sqlite) con el fichero .mdb de la cadena de conexión como base de datos.
' El SQL de la herramienta se entrega tal cual, salvo los nombres que empiezan por cifra
' (2024_01_29_10_15_00_DAT), que SQLite sólo admite entre corchetes. Las columnas "date"
' guardan el texto 'dd/MM/yyyy HH:mm:ss' de la herramienta y se devuelven como Date.
'*******************************************************************************************
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection

        ' Nombres sin comillas que empiezan por cifra, fuera de literales y corchetes
        Private Shared ReadOnly regNombres As New Regex("'(?:[^']|'')*'|\[[^\]]*\]|\b\d\w*_\w*")

        Private _cnxSqlite As SqliteConnection
        Private _intCommandTimeout As Integer = 30

        Public Property CommandTimeout() As Integer
            Get
                Return _intCommandTimeout
            End Get
            Set(ByVal value As Integer)
                _intCommandTimeout = value
            End Set
        End Property

        Public ReadOnly Property State() As Integer
            Get
                If _cnxSqlite Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return ObjectStateEnum.adStateOpen
            End Get
        End Property

        ' "Provider=...;Data Source=<dir>\<nombre>.mdb;..." : el fichero tiene que existir, como en Jet
        Public Sub Open(ByVal ConnectionString As String)

            Dim strFichero As String = ""
            Dim strParte As String

            For Each strParte In ConnectionString.Split(";"c)
                If strParte.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    strFichero = strParte.Substring(strParte.IndexOf("="c) + 1).Trim()
                End If
            Next
            If Path.DirectorySeparatorChar = "/"c Then strFichero = strFichero.Replace("\", "/")

            Dim cnxNueva As New SqliteConnection("Data Source=" & strFichero & ";FailIfMissing=True")
            cnxNueva.Open()
            _cnxSqlite = cnxNueva
            ' Cada sentencia se confirma sola (sin transacción, como la herramienta espera); sin
            ' esperar al disco en cada una.
            Execute("PRAGMA synchronous=OFF")

        End Sub

        Public Sub Execute(ByVal CommandText As String)

            Using cmdSql As SqliteCommand = fntComando(CommandText)
                cmdSql.ExecuteNonQuery()
            End Using

        End Sub

        Public Sub Close()

            If _cnxSqlite Is Nothing Then Throw New InvalidOperationException("La conexión está cerrada")
            _cnxSqlite.Close()
            _cnxSqlite = Nothing

        End Sub

        Friend Function fntComando(ByVal strSql As String) As SqliteCommand

            If _cnxSqlite Is Nothing Then Throw New InvalidOperationException("La conexión está cerrada")
            Dim cmdSql As SqliteCommand = _cnxSqlite.CreateCommand()
            cmdSql.CommandText = regNombres.Replace(strSql, AddressOf fntNombreSqlite)
            cmdSql.CommandTimeout = _intCommandTimeout
            Return cmdSql

        End Function

        Private Shared Function fntNombreSqlite(ByVal m As Match) As String

            If m.Value.StartsWith("'") OrElse m.Value.StartsWith("[") Then Return m.Value
            Return "[" & m.Value & "]"

        End Function

    End Class

    Public Class Recordset

        Private _cmdSql As SqliteCommand
        Private _rdrDatos As SqliteDataReader
        Private _blnEOF As Boolean = True
        Private _clsFields As Fields

        Public Sub New()
            _clsFields = New Fields(Me)
        End Sub

        Public ReadOnly Property State() As Integer
            Get
                If _rdrDatos Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return ObjectStateEnum.adStateOpen
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return _blnEOF
            End Get
        End Property

        Public ReadOnly Property Fields() As Fields
            Get
                Return _clsFields
            End Get
        End Property

        ' Sólo avance hacia delante y lectura: lo que pide la herramienta
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, _
                        ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)

            If _rdrDatos IsNot Nothing Then Throw New InvalidOperationException("El Recordset ya está abierto")
            _cmdSql = ActiveConnection.fntComando(Source)
            Try
                _rdrDatos = _cmdSql.ExecuteReader()
            Catch
                _cmdSql.Dispose()
                _cmdSql = Nothing
                Throw
            End Try
            _blnEOF = Not _rdrDatos.Read()

        End Sub

        Public Sub MoveNext()

            If _rdrDatos Is Nothing OrElse _blnEOF Then Throw New InvalidOperationException("BOF o EOF es True")
            _blnEOF = Not _rdrDatos.Read()

        End Sub

        Public Sub Close()

            If _rdrDatos Is Nothing Then Throw New InvalidOperationException("El Recordset está cerrado")
            _rdrDatos.Close()
            _cmdSql.Dispose()
            _rdrDatos = Nothing
            _cmdSql = Nothing
            _blnEOF = True

        End Sub

        ' Valor de la columna en la fila actual
        Friend Function fntValor(ByVal objIndice As Object) As Object

            Dim intColumna As Integer
            Dim strTipo As String
            Dim dtmFecha As Date

            If _rdrDatos Is Nothing OrElse _blnEOF Then Throw New InvalidOperationException("BOF o EOF es True")
            If TypeOf objIndice Is String Then
                intColumna = _rdrDatos.GetOrdinal(CStr(objIndice))
                If intColumna < 0 Then Throw New IndexOutOfRangeException("No existe el campo " & CStr(objIndice))
            Else
                intColumna = CInt(objIndice)
            End If
            If _rdrDatos.IsDBNull(intColumna) Then Return DBNull.Value

            strTipo = _rdrDatos.GetDataTypeName(intColumna).ToLowerInvariant()
            If strTipo = "date" OrElse strTipo = "datetime" Then
                If Date.TryParseExact(_rdrDatos.GetString(intColumna), "dd/MM/yyyy HH:mm:ss", _
                                      CultureInfo.InvariantCulture, DateTimeStyles.None, dtmFecha) Then Return dtmFecha
            End If
            Return _rdrDatos.GetValue(intColumna)

        End Function

    End Class

    Public Class Fields

        Private _clsRecordset As Recordset

        Friend Sub New(ByVal clsRecordset As Recordset)
            _clsRecordset = clsRecordset
        End Sub

        ' Por posición (0, 1, ...) o por nombre, sin distinguir mayúsculas
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return New Field(_clsRecordset.fntValor(Index))
            End Get
        End Property

    End Class

    Public Class Field

        Private _objValor As Object

        Friend Sub New(ByVal objValor As Object)
            _objValor = objValor
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return _objValor
            End Get
        End Property

    End Class

End Namespace
