''' <summary>
''' A dialog form that edits a trace colour, an X-axis start and end value, and two Y-axis
''' constants. Each setting lives only in its control: the properties read and write the label
''' colour and text boxes directly, so a caller sets them before showing the form and reads them
''' back afterwards. Each text box is checked on every change, and text that does not convert to
''' Double is replaced by a fixed default (0, 75, 600, 300).
''' </summary>
Public Class frmSinapsisPropiedades

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Subrutinas Generales"
    ''' <summary>
    ''' The colour is passed ByRef and is overwritten only when the dialog returns OK, so Cancel
    ''' leaves it unchanged.
    ''' </summary>
    Private Sub subVentanaColor(ByRef clrColor As Color)
        Try
            Dim clsVentana As New ColorDialog()

            clsVentana.SolidColorOnly = False
            clsVentana.ShowHelp = False
            clsVentana.Color = clrColor

            If clsVentana.ShowDialog = DialogResult.OK Then
                clrColor = clsVentana.Color
            End If
            clsVentana.Dispose()
        Catch objException As Exception
            ' Any error is shown in a message box rather than raised.
            MsgBox(objException.Message)
        End Try

    End Sub
#End Region

#Region "Eventos"

#Region "Capa Grafica"
    Private Sub cmdColorTrazo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorTrazo.Click
        ' BackColor is a property, so VB copies it into the ByRef argument and writes the argument
        ' back after the call. On Cancel, the original colour is written back.
        Call subVentanaColor(lblColorTrazo.BackColor)
    End Sub
#End Region

#Region "Eje X"
    Private Sub txtUnidadInicial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnidadInicial.TextChanged
        Try
            Dim sngUnidadInicial As Double
            ' This only checks that the text converts; the value is discarded. Empty or partial
            ' text such as "-" fails and is reset to "0". That assignment fires TextChanged again,
            ' but "0" converts, so it stops there.
            sngUnidadInicial = CDbl(txtUnidadInicial.Text)
        Catch objException As Exception
            txtUnidadInicial.Text = 0
        End Try


    End Sub
    Private Sub txtUnidadFinal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnidadFinal.TextChanged
        Try
            Dim dblUnidadFinal As Double
            dblUnidadFinal = CDbl(txtUnidadFinal.Text)
        Catch objException As Exception
            ' Assigning the integer 75 sets the text to "75".
            txtUnidadFinal.Text = 75
        End Try

    End Sub
#End Region

#Region "Eje Y"
    Private Sub txtConstanteMembranaSubida_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConstanteMembranaSubida.TextChanged
        Try
            Dim dblConstanteMembranaSubida As Double
            dblConstanteMembranaSubida = CDbl(txtConstanteMembranaSubida.Text)
        Catch objException As Exception
            ' The Single literal is converted, so the text becomes "600".
            txtConstanteMembranaSubida.Text = 600.0F
        End Try

    End Sub
    Private Sub txtConstanteMembranaBajada_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConstanteMembranaBajada.TextChanged
        Try
            Dim dblConstanteMembranaBajada As Double
            dblConstanteMembranaBajada = CDbl(txtConstanteMembranaBajada.Text)
        Catch objException As Exception
            txtConstanteMembranaBajada.Text = 300.0F
        End Try
    End Sub
#End Region

#End Region

#Region "Propiedades"

#Region "Capa Grafica"
    Public Property proColorTrazo() As Color
        Get
            proColorTrazo = lblColorTrazo.BackColor
        End Get
        Set(ByVal value As Color)
            lblColorTrazo.BackColor = value
        End Set
    End Property
#End Region

#Region "Eje X"


    Public Property proEjeXUnidadInicial() As Single
        Get
            ' Converts through Double and narrows to Single, so "0.5" returns 0.5.
            proEjeXUnidadInicial = CSng(CDbl(txtUnidadInicial.Text))
        End Get
        Set(ByVal value As Single)
            txtUnidadInicial.Text = value.ToString
        End Set
    End Property
    Public Property proEjeXUnidadFinal() As Integer
        Get
            ' Implicit String-to-Integer conversion rounds, so "75.6" returns 76.
            proEjeXUnidadFinal = txtUnidadFinal.Text
        End Get
        Set(ByVal value As Integer)
            txtUnidadFinal.Text = value
        End Set
    End Property
#End Region

#Region "Eje Y"
    Public Property proConstanteMembranaSubida() As Double
        Get
            ' The text is converted to Double implicitly.
            proConstanteMembranaSubida = txtConstanteMembranaSubida.Text
        End Get
        Set(ByVal value As Double)
            txtConstanteMembranaSubida.Text = value.ToString
        End Set
    End Property
    Public Property proConstanteMembranaBajada() As Double
        Get
            proConstanteMembranaBajada = txtConstanteMembranaBajada.Text
        End Get
        Set(ByVal value As Double)
            txtConstanteMembranaBajada.Text = value.ToString
        End Set
    End Property
#End Region

#End Region

End Class
