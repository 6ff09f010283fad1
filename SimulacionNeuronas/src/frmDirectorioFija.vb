'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  selección de un directorio: se recorre el árbol de
'               directorios desde el indicado (doble clic entra en un
'               directorio, ".." sube) o se escribe la ruta
' Dependencias: No
'-----------------------------------------------------------------
Public Class frmDirectorioFija

    Private Const CONST_DIRECTORIO_PADRE As String = ".."

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    '-----------------------------------------------------------------
    ' Method:       strIniciaVentanaDirectorios
    ' Argumentos:   strDirectorio   ->  directorio en el que empieza el recorrido
    ' Devuelve:     el directorio elegido, o "" si se cancela
    '-----------------------------------------------------------------
    Public Function strIniciaVentanaDirectorios(ByVal strDirectorio As String) As String

        subMuestraDirectorio(strDirectorio)

        If Me.ShowDialog() = DialogResult.OK Then
            Return txtDirectorio.Text
        Else
            Return ""
        End If

    End Function

    ' Pone el directorio en el texto y lista sus subdirectorios
    Private Sub subMuestraDirectorio(ByVal strDirectorio As String)

        txtDirectorio.Text = strDirectorio
        lstDirectorios.Items.Clear()
        If Not IO.Directory.Exists(strDirectorio) Then Exit Sub

        If IO.Directory.GetParent(strDirectorio) IsNot Nothing Then lstDirectorios.Items.Add(CONST_DIRECTORIO_PADRE)
        Try
            For Each strSubdirectorio As String In IO.Directory.GetDirectories(strDirectorio)
                lstDirectorios.Items.Add(IO.Path.GetFileName(strSubdirectorio))
            Next
        Catch ex As UnauthorizedAccessException
            ' Sin permiso de lectura: sólo se puede subir
        End Try

    End Sub

    Private Sub lstDirectorios_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDirectorios.DoubleClick

        If lstDirectorios.SelectedItem Is Nothing Then Exit Sub

        If CStr(lstDirectorios.SelectedItem) = CONST_DIRECTORIO_PADRE Then
            subMuestraDirectorio(IO.Directory.GetParent(txtDirectorio.Text).FullName)
        Else
            subMuestraDirectorio(IO.Path.Combine(txtDirectorio.Text, CStr(lstDirectorios.SelectedItem)))
        End If

    End Sub

End Class
