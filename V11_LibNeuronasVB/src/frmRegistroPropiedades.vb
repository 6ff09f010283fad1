''' <summary>
''' Lets the user edit a stroke color and the start and end units of the X axis, holding each value
''' directly in a control: the color as a label's background and the units as text-box text. Callers
''' read and set the values through the public properties. The color button opens a color picker.
''' Each text box's change handler puts back a default whenever its text stops parsing as a number.
''' </summary>
Public Class frmRegistroPropiedades

    ' *******************************************************************************************************
    ' *** PRIVADOS
    ' *******************************************************************************************************
    Private Sub subVentanaColor(ByRef clrColor As System.Drawing.Color)
        Try
            Dim dlgVentanaColor As New System.Windows.Forms.ColorDialog()
            dlgVentanaColor.SolidColorOnly = False
            dlgVentanaColor.ShowHelp = False
            dlgVentanaColor.Color = clrColor
            ' A cancelled dialog leaves clrColor unchanged. Because the caller passes the label's
            ' BackColor property ByRef, VB writes the value back to the label after the call.
            If dlgVentanaColor.ShowDialog = Windows.Forms.DialogResult.OK Then
                clrColor = dlgVentanaColor.Color
            End If
            dlgVentanaColor.Dispose()
        Catch Exc As Exception
            MsgBox(Exc.Message)
        End Try
    End Sub

    Private Sub cmdColorTrazo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorTrazo.Click
        subVentanaColor(lblColorTrazo.BackColor)
    End Sub

    Private Sub txtUnidadInicial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadInicial.TextChanged
        Try
            Dim dblValor As Double = CDbl(txtUnidadInicial.Text)
        Catch ex As Exception
            ' An unparsable or empty text, such as "abc" or "", becomes "0". Setting Text raises
            ' this handler again, which then parses cleanly.
            txtUnidadInicial.Text = 0
        End Try
    End Sub

    Private Sub txtUnidadFinal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadFinal.TextChanged
        Try
            Dim dblValor As Double = CDbl(txtUnidadFinal.Text)
        Catch ex As Exception
            ' Same recovery as the start unit, but the fallback is 75.
            txtUnidadFinal.Text = 75
        End Try
    End Sub

    ' *******************************************************************************************************
    ' *** PUBLICOS
    ' *******************************************************************************************************
    Public Property proColorTrazo() As System.Drawing.Color
        Get
            Return lblColorTrazo.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            lblColorTrazo.BackColor = value
        End Set
    End Property

    Public Property proEjeXUnidadInicial() As Single
        Get
            ' The text is converted implicitly to Single, which relies on the change handler
            ' having kept it numeric.
            Return txtUnidadInicial.Text
        End Get
        Set(ByVal value As Single)
            txtUnidadInicial.Text = value.ToString
        End Set
    End Property

    Public Property proEjeXUnidadFinal() As Integer
        Get
            ' The implicit Integer conversion rounds decimal text, so "75.6" is read as 76.
            Return txtUnidadFinal.Text
        End Get
        Set(ByVal value As Integer)
            txtUnidadFinal.Text = value
        End Set
    End Property

End Class
