''' <summary>
''' Ventana "Acerca de" de Hamster: textos del producto de modDeclaracionesPlataforma.
''' </summary>
Public Class frmAcercaDe

    '-----------------------------------------------------------------
    ' COMENTARIOS DEL FORMULARIO
    '-----------------------------------------------------------------
    ' Descripcion:  producto, versión, licencia (fecha fin, días) y web
    ' Dependencias: modDeclaracionesPlataforma
    '-----------------------------------------------------------------

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Me.Text = "Acerca de " & CONST_PLATAFORMA001

        ' textos del producto
        lblProducto.Text = CONST_PLATAFORMA001 & " " & CONST_PLATAFORMA002
        lblVersion.Text = CONST_PLATAFORMA003
        lblLicenciaFechaFin.Text = CONST_PLATAFORMA004
        lblLicenciaDias.Text = CONST_PLATAFORMA005
        lblWeb.Text = CONST_PLATAFORMA000

    End Sub

End Class
