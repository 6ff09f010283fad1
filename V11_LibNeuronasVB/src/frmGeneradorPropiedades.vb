''' <summary>
''' Holds a trace's settings in a dialog: a color and numeric pulse and axis values. The form's
''' controls are the only storage, since every property reads or writes its control directly. The
''' color is kept as the label's background color and changed through a color dialog. Five of the
''' text boxes put back a fixed default as soon as their text stops parsing as a number.
''' </summary>
Public Class frmGeneradorPropiedades

    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ByRef lets the caller's color be replaced only when the user confirms with OK, and left as
    ''' it was on Cancel.
    ''' </summary>
    Private Sub subVentanaColor(ByRef clrColor As System.Drawing.Color)
        Try
            Dim vcColor As System.Windows.Forms.ColorDialog

            vcColor = New System.Windows.Forms.ColorDialog
            vcColor.SolidColorOnly = False
            vcColor.ShowHelp = False
            ' Preselects the current color so the dialog opens on it.
            vcColor.Color = clrColor
            If (vcColor.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                clrColor = vcColor.Color
            End If
            vcColor.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdColorTrazo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorTrazo.Click
        ' A property passed ByRef is copied into a temporary and written back after the call, so
        ' the label gets the chosen color on OK and its old color again on Cancel.
        subVentanaColor(lblColorTrazo.BackColor())
    End Sub

    Private Sub txtUnidadInicial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadInicial.TextChanged
        Try
            ' CDbl uses the current culture and throws on empty or non-numeric text, so clearing
            ' the box sets it to 0 at once. Setting Text here raises TextChanged again, and that
            ' pass parses "0" and stops.
            Dim dbVariable As Double = CDbl(txtUnidadInicial.Text)
        Catch ex As Exception
            txtUnidadInicial.Text = CStr(0)
        End Try
    End Sub

    Private Sub txtUnidadFinal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadFinal.TextChanged
        Try
            Dim dbVariable As Double = CDbl(txtUnidadFinal.Text)
        Catch ex As Exception
            txtUnidadFinal.Text = CStr(75)
        End Try
    End Sub

    Private Sub txtPulsosNumeroSegundo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulsosNumeroSegundo.TextChanged
        Try
            Dim dbVariable As Double = CDbl(txtPulsosNumeroSegundo.Text)
        Catch ex As Exception
            txtPulsosNumeroSegundo.Text = CStr(500)
        End Try
    End Sub

    Private Sub txtPulsosAchoEnSg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulsosAchoEnSg.TextChanged
        Try
            Dim dbVariable As Double = CDbl(txtPulsosAchoEnSg.Text)
        Catch ex As Exception
            ' CStr formats with the current culture, so the reset text parses back under the same
            ' CDbl check.
            txtPulsosAchoEnSg.Text = CStr(0.0008)
        End Try
    End Sub

    Private Sub txtRetardoPrimerPulso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetardoPrimerPulso.TextChanged
        Try
            Dim dbVariable As Double = CDbl(txtRetardoPrimerPulso.Text)
        Catch ex As Exception
            txtRetardoPrimerPulso.Text = CStr(0)
        End Try
    End Sub

    ''' <summary>
    ''' The label's BackColor is both the on-screen sample and the stored value.
    ''' </summary>
    Public Property proColorTrazo As System.Drawing.Color
        Get
            'Devuelve
            proColorTrazo = lblColorTrazo.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            'Asigna
            lblColorTrazo.BackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter converts the text implicitly, so it throws if the text is not numeric.
    ''' </summary>
    Public Property proEjeXUnidadInicial As Double
        Get
            'Devuelve
            proEjeXUnidadInicial = txtUnidadInicial.Text
        End Get
        Set(ByVal Value As Double)
            'Asigna
            txtUnidadInicial.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' CSng keeps the fractional part, so text "75.6" reads back as 75.6.
    ''' </summary>
    Public Property proEjeXUnidadFinal As Single
        Get
            'Devuelve
            proEjeXUnidadFinal = CSng(txtUnidadFinal.Text)
        End Get
        Set(ByVal Value As Single)
            'Asigna
            txtUnidadFinal.Text = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' The text is validated as a Double but read as an Integer. "500.6" passes the check and reads
    ''' back as 501.
    ''' </summary>
    Public Property proPulsosNumeroSegundo As Integer
        Get
            'Devuelve
            proPulsosNumeroSegundo = txtPulsosNumeroSegundo.Text
        End Get
        Set(ByVal Value As Integer)
            'Asigna
            txtPulsosNumeroSegundo.Text = Value.ToString
        End Set
    End Property

    Public Property proPulsosAnchoSg As Double
        Get
            'Devuelve
            proPulsosAnchoSg = txtPulsosAchoEnSg.Text
        End Get
        Set(ByVal Value As Double)
            'Asigna
            txtPulsosAchoEnSg.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' The getter throws if this box holds text that is not numeric, because the string is
    ''' converted to Double when read.
    ''' </summary>
    Public Property proPulsosAnchoRafagaActivaSg As Double
        Get
            'Devuelve
            proPulsosAnchoRafagaActivaSg = txtPulsosAnchoRafagaActivaSG.Text
        End Get
        Set(ByVal Value As Double)
            'Asigna
            txtPulsosAnchoRafagaActivaSG.Text = Value.ToString
        End Set
    End Property

    Public Property proPulsosAnchoRafagaParadaSg As Double
        Get
            'Devuelve
            proPulsosAnchoRafagaParadaSg = txtPulsosAnchoRafagaParadaSG.Text
        End Get
        Set(ByVal Value As Double)
            'Asigna
            txtPulsosAnchoRafagaParadaSG.Text = Value.ToString
        End Set
    End Property

    Public Property proPulsosRetardoPrimerPulsoSg As Double
        Get
            'Devuelve
            proPulsosRetardoPrimerPulsoSg = txtRetardoPrimerPulso.Text
        End Get
        Set(ByVal Value As Double)
            'Asigna
            txtRetardoPrimerPulso.Text = Value.ToString
        End Set
    End Property
End Class
