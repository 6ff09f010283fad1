'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  selección de un directorio: se recorre el árbol de
'               directorios desde el indicado (doble clic entra en un
'               directorio, ".." sube) o se escribe la ruta
' Dependencias: No
'-----------------------------------------------------------------
Public Class frmDirectorioFija
    Inherits System.Windows.Forms.Form

    Private Const CONST_DIRECTORIO_PADRE As String = ".."

    Friend WithEvents lblDirectorio As New Label
    Friend WithEvents txtDirectorio As New TextBox
    Friend WithEvents lstDirectorios As New ListBox
    Friend WithEvents cmdAceptar As New Button
    Friend WithEvents cmdCancelar As New Button

    Public Sub New()
        MyBase.New()

        Me.Text = "Selección de Directorio"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 320)

        lblDirectorio.Text = "Directorio:"
        lblDirectorio.SetBounds(10, 12, 70, 20)
        txtDirectorio.SetBounds(80, 10, 310, 20)
        lstDirectorios.SetBounds(10, 40, 380, 235)
        cmdAceptar.Text = "&Aceptar"
        cmdAceptar.DialogResult = DialogResult.OK
        cmdAceptar.SetBounds(230, 285, 75, 25)
        cmdCancelar.Text = "&Cancelar"
        cmdCancelar.DialogResult = DialogResult.Cancel
        cmdCancelar.SetBounds(315, 285, 75, 25)

        Me.Controls.AddRange(New Control() {lblDirectorio, txtDirectorio, lstDirectorios, cmdAceptar, cmdCancelar})
        Me.AcceptButton = cmdAceptar
        Me.CancelButton = cmdCancelar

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
