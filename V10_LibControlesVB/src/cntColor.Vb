Public Class cntColor

    '08/01/2009 20:00.
    'Cambio que la etiqueta "mande"; y el color y el botón se mantienen de X dimensión fija

#Region "Constantes de diseño"

    'Para que todos los controles tengan un "look & feel" similar
    Private Const CONST_ANCHO_BOTON As Integer = 20
    Private Const CONST_LARGO_BOTON As Integer = 26

#End Region

    Private _blnProcesoActualizacion As Boolean 'para no llamar y hacer cálculos si ya se está ejecutando

#Region "Métodos privados"

    'Fija el tamaño de nuestro control compuesto y las proporciones de sus componentes
    Private Sub subFijaDimensiones()
        _blnProcesoActualizacion = True

        Dim intAlto As Integer

        ' Con la letra que Mono pone en lugar de Tahoma una línea no cabe en los 13 de alto del diseño y la etiqueta
        ' no pinta el texto: toma el alto de su letra
        If Not lEtiqueta.AutoSize Then lEtiqueta.Height = lEtiqueta.PreferredHeight

        'Alto
        'Más alto la etiqueta o el botón?
        If lEtiqueta.Height > CONST_LARGO_BOTON Then
            intAlto = lEtiqueta.Height
        Else
            intAlto = CONST_LARGO_BOTON
        End If

        'Ancho de la etiqueta:
        'Queda en función del ancho del control, menos los dos separadores y el botón
        If Not lEtiqueta.AutoSize Then _
                lEtiqueta.Width = Me.Width - lColor.Width - 2 - 2 - bCambia.Width

        'Ancho/largo del botón
        bCambia.Size = New System.Drawing.Size(CONST_LARGO_BOTON, CONST_ANCHO_BOTON)
        bCambia.Location = New System.Drawing.Point(lColor.Width + 2 + lEtiqueta.Width + 2, _
            (intAlto - bCambia.Height) / 2)

        lColor.Size = New System.Drawing.Size(bCambia.Size.Width / 2, bCambia.Size.Height / 2)
        lColor.Location = New System.Drawing.Point(0, (intAlto - lColor.Height) / 2)

        'Hay varios casos posible(s):
        '1) que la etiqueta sea más alta que el botón (lCONST_ANCHO_BOTON): 
        '   etiqueta obligatoriamente a la izquierda, en x=bBoton + 2; y en y, posición centrada
        '2) que botón sea más alto que la etiqueta: 
        '   como el botón está a la derecha, es más sencillo (no hay que tener en cuenta lAncho)
        If intAlto > lEtiqueta.Height Then
            lEtiqueta.Location = New System.Drawing.Point(lColor.Width + 2, (intAlto - lEtiqueta.Height) / 2)
        Else
            lEtiqueta.Location = New System.Drawing.Point(lColor.Width + 2, 0)
        End If

        'Y, por último, nuestro alto y ancho:
        Me.Width = lColor.Width + 2 + lEtiqueta.Width + 2 + bCambia.Width
        Me.Height = intAlto

        _blnProcesoActualizacion = False
    End Sub

#End Region

#Region "Gestión de eventos"

    Private Sub cntColor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.BackColorChanged
        lEtiqueta.BackColor = Me.BackColor
        bCambia.BackColor = Me.BackColor
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        lEtiqueta.Font = Me.Font
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        bCambia.Enabled = Me.Enabled
        lEtiqueta.Enabled = Me.Enabled
        lColor.Enabled = Me.Enabled
    End Sub

    Private Sub cntColor_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.ForeColorChanged
        lEtiqueta.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub

    Private Sub cntControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Resize
        subFijaDimensiones()
    End Sub

    Private Sub lEtiqueta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        subFijaDimensiones()
    End Sub

    Private Sub bCambiaColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCambia.Click
        'Código para que el usuario pueda seleccionar su color
        Try
            Dim objDlgColor As ColorDialog = New ColorDialog

            objDlgColor.SolidColorOnly = False
            objDlgColor.ShowHelp = False
            objDlgColor.Color = lColor.BackColor

            If objDlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lColor.BackColor = objDlgColor.Color
            End If

            objDlgColor.Dispose() 'libera recursos

        Catch objExcepcion As Exception
            MsgBox(objExcepcion.Message)
        End Try
    End Sub

#End Region

#Region "Propiedades públicas"

    <System.ComponentModel.Description("Fija el Color")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Category("General")> _
    Public Property proColor() As System.Drawing.Color
        Get
            proColor = lColor.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            lColor.BackColor = Value
        End Set
    End Property
    <System.ComponentModel.Category("General")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Description("Fija el texto a visualizar")> _
    Public Property proTexto() As String
        Get
            proTexto = lEtiqueta.Text
        End Get
        Set(ByVal Value As String)
            lEtiqueta.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Se auto dimensiona")> _
    <System.ComponentModel.ToolboxItem(True)> _
    <System.ComponentModel.Category("General")> _
    Public Property proAutoSize() As Boolean
        Get
            Me.AutoSize = False 'Proceso inverso: ignoro que me redimensione el control
            proAutoSize = lEtiqueta.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            'En principio, el control padre es el que debería "mandar".
            'La "ciencia-ficción" que había montado en cntColor la elimino.

            Me.AutoSize = False 'Proceso inverso: ignoro que me redimensione el control
            lEtiqueta.AutoSize = Value
        End Set
    End Property

#End Region

End Class
