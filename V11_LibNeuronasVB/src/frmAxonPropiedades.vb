''' <summary>
''' Lets the user edit an axon trace's display settings: trace colour, the X-axis start and end
''' units, and the input threshold. The caller sets the public properties before showing the form
''' and reads them back afterwards. The controls hold the state, since each property reads or writes
''' one directly. The unit boxes correct bad text as it is typed, so their getters convert without a
''' guard.
''' </summary>
Public Class frmAxonPropiedades


#Region " Variables privadas "

#End Region

#Region " Eventos producidos "

    ''' <summary>
    ''' The colour is passed ByRef so the dialog's choice flows back to the caller; on Cancel it
    ''' stays as passed in, and any error is only shown in a message box.
    ''' </summary>
    Private Sub subVentanaColor(ByRef clrColor As System.Drawing.Color)
        Try
            Dim objVentanaColor As System.Windows.Forms.ColorDialog
            objVentanaColor = New System.Windows.Forms.ColorDialog
            objVentanaColor.SolidColorOnly = False
            objVentanaColor.ShowHelp = False
            objVentanaColor.Color = clrColor
            If objVentanaColor.ShowDialog = Windows.Forms.DialogResult.OK Then
                clrColor = objVentanaColor.Color
            End If
            objVentanaColor.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdColorTrazo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorTrazo.Click
        ' Passing a property ByRef makes VB copy the label's BackColor in and write it back after
        ' the call.
        Call subVentanaColor(Me.lblColorTrazo.BackColor)
    End Sub

    Private Sub txtUnidadInicial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadInicial.TextChanged
        Try
            ' The implicit conversion throws on non-numeric or empty text; resetting to 0 raises
            ' TextChanged again, and since "0" converts the cycle ends.
            Dim dblDato As Double = Me.txtUnidadInicial.Text
        Catch exError As Exception
            Me.txtUnidadInicial.Text = 0
        End Try
    End Sub

    Private Sub txtUnidadFinal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnidadFinal.TextChanged
        Try
            Dim dblDato As Double = Me.txtUnidadFinal.Text
        Catch exError As Exception
            ' Same guard as the start unit, with 5 as the fallback.
            Me.txtUnidadFinal.Text = 5
        End Try
    End Sub

#End Region

#Region " Propiedades públicas "

    Public Property proColorTrazo() As System.Drawing.Color
        Get
            Return Me.lblColorTrazo.BackColor
        End Get
        Set(ByVal varColorTrazo As System.Drawing.Color)
            Me.lblColorTrazo.BackColor = varColorTrazo
        End Set
    End Property

    Public Property proEjeXUnidadInicial() As Single
        Get
            ' The Double from CDbl is narrowed to Single on return.
            Return CDbl(Me.txtUnidadInicial.Text)
        End Get
        Set(ByVal varEjeXUnidadInicial As Single)
            Me.txtUnidadInicial.Text = varEjeXUnidadInicial.ToString
        End Set
    End Property

    Public Property proEjeXUnidadFinal() As Single
        Get
            ' Converted like the start unit, so a fraction such as "7.6" is kept.
            Return CDbl(Me.txtUnidadFinal.Text)
        End Get
        Set(ByVal varEjeXUnidadFinal As Single)
            Me.txtUnidadFinal.Text = varEjeXUnidadFinal
        End Set
    End Property

    Public Property proGeneralUmbralEntrada() As Double
        Get
            ' This box has no change guard, since a negative value is typed starting with "-".
            ' Text that does not convert gives the axon's default threshold, -74.
            Try
                Return CDbl(Me.txtUmbralEntrada.Text)
            Catch exError As Exception
                Return -74
            End Try
        End Get
        Set(ByVal varGeneralUmbralEntrada As Double)
            Me.txtUmbralEntrada.Text = varGeneralUmbralEntrada.ToString
        End Set
    End Property

#End Region

End Class
