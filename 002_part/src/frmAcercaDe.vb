Imports V15_LibClasesVB

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  ventana "Acerca de": producto, versión, dirección,
'               licencia (fecha fin, días) y las imágenes de la
'               aplicación (logotipo, autores, universidad)
' Dependencias: modDeclaracionesPlataforma, gclsImagenes
'-----------------------------------------------------------------
Public Class frmAcercaDe
    Inherits System.Windows.Forms.Form

    Friend WithEvents picLogotipo As New PictureBox
    Friend WithEvents picAutor1 As New PictureBox
    Friend WithEvents picAutor2 As New PictureBox
    Friend WithEvents picUniversidad As New PictureBox
    Friend WithEvents lblProducto As New Label
    Friend WithEvents lblVersion As New Label
    Friend WithEvents lblLicenciaFechaFin As New Label
    Friend WithEvents lblLicenciaDias As New Label
    Friend WithEvents lblDireccion As New Label
    Friend WithEvents cmdAceptar As New Button

    Public Sub New()
        MyBase.New()

        Me.Text = "Acerca de " & CONST_PLATAFORMA001
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(440, 230)

        ' Imágenes de la aplicación (ficheros de enuImagenes gLogotipoAplicacion, gAutor1, gAutor2 y
        ' gUniversidad, leídos con bmpImagen, que los carga en memoria)
        subImagenColoca(picLogotipo, "PIC0001.GIF", 15, 15, 64)
        subImagenColoca(picAutor1, "PIC0002.JPG", 15, 95, 40)
        subImagenColoca(picAutor2, "PIC0003.JPG", 63, 95, 40)
        subImagenColoca(picUniversidad, "PIC0005.GIF", 15, 145, 64)

        ' Textos del producto y de la licencia
        subEtiquetaColoca(lblProducto, CONST_PLATAFORMA001 & " " & CONST_PLATAFORMA002, 15)
        lblProducto.Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold)
        lblProducto.Height = 28
        subEtiquetaColoca(lblVersion, CONST_PLATAFORMA003, 50)
        subEtiquetaColoca(lblLicenciaFechaFin, CONST_PLATAFORMA004, 80)
        subEtiquetaColoca(lblLicenciaDias, CONST_PLATAFORMA005, 105)
        subEtiquetaColoca(lblDireccion, CONST_PLATAFORMA000, 130)

        cmdAceptar.Text = "&Aceptar"
        cmdAceptar.DialogResult = DialogResult.OK
        cmdAceptar.SetBounds(350, 192, 75, 25)
        Me.Controls.Add(cmdAceptar)
        Me.AcceptButton = cmdAceptar
        Me.CancelButton = cmdAceptar

    End Sub

    Private Sub subEtiquetaColoca(ByVal lblEtiqueta As Label, ByVal strTexto As String, ByVal intTop As Integer)
        lblEtiqueta.Text = strTexto
        lblEtiqueta.SetBounds(110, intTop, 320, 20)
        Me.Controls.Add(lblEtiqueta)
    End Sub

    Private Sub subImagenColoca(ByVal picImagen As PictureBox, ByVal strImagen As String, _
                                ByVal intLeft As Integer, ByVal intTop As Integer, ByVal intLado As Integer)
        picImagen.Image = gclsImagenes.bmpImagen(strImagen)
        picImagen.SizeMode = PictureBoxSizeMode.Zoom
        picImagen.SetBounds(intLeft, intTop, intLado, intLado)
        Me.Controls.Add(picImagen)
    End Sub

End Class
