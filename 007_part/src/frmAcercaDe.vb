''' <summary>
''' Ventana "Acerca de" de Hamster: textos del producto de modDeclaracionesPlataforma.
''' </summary>
Public Class frmAcercaDe
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------
    ' COMENTARIOS DEL FORMULARIO
    '-----------------------------------------------------------------
    ' Descripcion:  producto, versión, licencia (fecha fin, días) y web
    ' Dependencias: modDeclaracionesPlataforma
    '-----------------------------------------------------------------

    Friend WithEvents lblProducto As New Label
    Friend WithEvents lblVersion As New Label
    Friend WithEvents lblLicenciaFechaFin As New Label
    Friend WithEvents lblLicenciaDias As New Label
    Friend WithEvents lblWeb As New Label
    Friend WithEvents cmdAceptar As New Button

    Public Sub New()
        MyBase.New()

        Me.Text = "Acerca de " & CONST_PLATAFORMA001
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 200)

        ' textos del producto
        subEtiquetaColoca(lblProducto, CONST_PLATAFORMA001 & " " & CONST_PLATAFORMA002, 15)
        lblProducto.Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold)
        lblProducto.Height = 28
        subEtiquetaColoca(lblVersion, CONST_PLATAFORMA003, 50)
        subEtiquetaColoca(lblLicenciaFechaFin, CONST_PLATAFORMA004, 80)
        subEtiquetaColoca(lblLicenciaDias, CONST_PLATAFORMA005, 105)
        subEtiquetaColoca(lblWeb, CONST_PLATAFORMA000, 130)

        cmdAceptar.Text = "&Aceptar"
        cmdAceptar.DialogResult = DialogResult.OK
        cmdAceptar.SetBounds(270, 162, 75, 25)
        Me.Controls.Add(cmdAceptar)
        Me.AcceptButton = cmdAceptar
        Me.CancelButton = cmdAceptar

    End Sub

    Private Sub subEtiquetaColoca(ByVal lblEtiqueta As Label, ByVal strTexto As String, ByVal intTop As Integer)
        lblEtiqueta.Text = strTexto
        lblEtiqueta.SetBounds(15, intTop, 330, 20)
        Me.Controls.Add(lblEtiqueta)
    End Sub

End Class
