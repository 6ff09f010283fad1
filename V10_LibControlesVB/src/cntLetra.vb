' A user control that shows a label next to a small button that opens a font dialog. A font
' accepted in the dialog is stored through proFont, which also writes its name, size and style
' into the label's tooltip. The chosen font is only stored and shown in that tooltip; it is not
' applied to the label itself. subFijaDimensiones redoes the layout whenever the control or the
' label is resized, or its font, fore color or enabled state changes; font, color and enabled
' values are first copied down to the child controls.
Imports System.ComponentModel

Public Class cntLetra
    Inherits System.Windows.Forms.UserControl

    'Descripcion: Tipo letra - Crea una etiqueta con su correspondiente botón Tipo letra-
    Private Const CONST_ANCHO_BOTON As Integer = 20
    Private Const CONST_LARGO_BOTON As Integer = 26
    Private _clsTipoLetra As System.Drawing.Font
    ''' <summary>
    ''' Row height is the larger of the label height and 26, and both children are centred
    ''' vertically in it. The button is always resized to 26 wide by 20 high. For example, with a
    ''' label 13 high the row is 26, the button sits at y = (26-20)/2 = 3 and the label at 6.5,
    ''' which the Integer conversion rounds to 6.
    ''' </summary>
    Private Sub subFijaDimensiones()
        Dim intAnchoMaximo As Integer

        If lEtiqueta.Height > CONST_LARGO_BOTON Then
            intAnchoMaximo = lEtiqueta.Height
        Else
            intAnchoMaximo = CONST_LARGO_BOTON
        End If
        ' A label that is not auto-sized takes whatever width is left after the button and a
        ' 2-pixel gap.
        If Not (lEtiqueta.AutoSize) Then
            lEtiqueta.Width = Me.Width - 2 - bCambia.Width
        End If
        bCambia.Size = New Drawing.Size(CONST_LARGO_BOTON, CONST_ANCHO_BOTON)
        bCambia.Location = New Drawing.Point(lEtiqueta.Width + 2, (intAnchoMaximo - bCambia.Height) / 2)

        If intAnchoMaximo > lEtiqueta.Height Then
            lEtiqueta.Location = New Drawing.Point(0, (intAnchoMaximo - lEtiqueta.Height) / 2)
        Else
            lEtiqueta.Location = New Drawing.Point(0, 0)
        End If
        ' Setting the control's own size raises Resize and runs this method again. The second pass
        ' yields the same values, so the size settles instead of looping.
        Me.Width = lEtiqueta.Width + 2 + bCambia.Width
        Me.Height = intAnchoMaximo
    End Sub

    Private Sub cntLetra_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        lEtiqueta.BackColor = Me.BackColor
        bCambia.BackColor = Me.BackColor
    End Sub

    Private Sub cntLetra_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        lEtiqueta.Font = Me.Font
        bCambia.Font = Me.Font
        subFijaDimensiones()
    End Sub

    Private Sub cntLetra_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        lEtiqueta.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub
    Private Sub cntLetra_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        bCambia.Enabled = Me.Enabled
        lEtiqueta.Enabled = Me.Enabled
        subFijaDimensiones()
    End Sub

    Private Sub lEtiqueta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        subFijaDimensiones()
    End Sub

    Private Sub cntLetra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        subFijaDimensiones()
    End Sub

    ''' <summary>
    ''' The dialog opens on the current font. Only an OK result passes the new font through proFont,
    ''' which keeps the tooltip in step. Any exception is shown in a message box instead of being
    ''' rethrown.
    ''' </summary>
    Private Sub bCambia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCambia.Click
        Try
            Dim resultado As DialogResult
            Dim clsTipoLetraHlp As New FontDialog
            clsTipoLetraHlp.ShowHelp = False
            clsTipoLetraHlp.Font = _clsTipoLetra
            resultado = clsTipoLetraHlp.ShowDialog()
            If resultado = DialogResult.OK Then
                proFont = clsTipoLetraHlp.Font
            End If
            clsTipoLetraHlp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    <System.ComponentModel.Description("Fija el tipo letra"), _
     Category("General"), ToolboxItem(True)> _
     Public Property proFont() As System.Drawing.Font
        Get
            Return _clsTipoLetra
        End Get
        Set(ByVal Value As Font)
            _clsTipoLetra = Value
            ' Value must not be Nothing, because the tooltip reads its name, size and style, for
            ' example "Tahoma 9 Regular". The dialog also sets the font through this setter, so the
            ' tooltip changes only here.
            Me.ttAyuda.SetToolTip(Me.lEtiqueta, _clsTipoLetra.Name & " " & CStr(_clsTipoLetra.Size) & " " & _clsTipoLetra.Style.ToString)
        End Set
    End Property
    <System.ComponentModel.Description("Fija el texto a visualizar"), _
    Category("General"), ToolboxItem(True)> _
    Public Property proTexto() As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal Value As String)
            lEtiqueta.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Se auto dimensiona"), _
    Category("General"), ToolboxItem(True)> _
    Public Property proAutoSize() As Boolean
        Get
            ' Both accessors force the control's own AutoSize off, so its size always comes from
            ' subFijaDimensiones; only the label's AutoSize is exposed.
            Me.AutoSize = False
            Return lEtiqueta.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            Me.AutoSize = False
            lEtiqueta.AutoSize = Value
        End Set
    End Property

End Class
