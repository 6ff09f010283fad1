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

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Me.Text = "Acerca de " & CONST_PLATAFORMA001

        ' Imágenes de la aplicación (ficheros de enuImagenes gLogotipoAplicacion, gAutor1, gAutor2 y
        ' gUniversidad, leídos con bmpImagen, que los carga en memoria)
        picLogotipo.Image = gclsImagenes.bmpImagen("PIC0001.GIF")
        picAutor1.Image = gclsImagenes.bmpImagen("PIC0002.JPG")
        picAutor2.Image = gclsImagenes.bmpImagen("PIC0003.JPG")
        picUniversidad.Image = gclsImagenes.bmpImagen("PIC0005.GIF")

        ' Textos del producto y de la licencia
        lblProducto.Text = CONST_PLATAFORMA001 & " " & CONST_PLATAFORMA002
        lblVersion.Text = CONST_PLATAFORMA003
        lblLicenciaFechaFin.Text = CONST_PLATAFORMA004
        lblLicenciaDias.Text = CONST_PLATAFORMA005
        lblDireccion.Text = CONST_PLATAFORMA000

    End Sub

End Class
