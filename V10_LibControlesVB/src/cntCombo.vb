' Builds a composite control that puts a label, a combo box and an optional button on one row, and
' stores each entry as "[id] description" text. subAddItem writes that format, and
' strIdSelecionado, strTextoSelecionado and subIdFija parse it back, so entries added straight
' through Items without brackets read back as "". Resizing, font changes, label resizes, button
' visibility, scaling and the size properties all lead to subRedimensiona. It either stretches the
' children from the left (AutoSize) or packs them against the right edge using a stored box width.
' Button clicks and selection changes are raised again as this control's own events.
Imports System.ComponentModel

Public Class cntCombo
    Private _blnProcesoActualizacion As Boolean
    ''' <summary>
    ''' Box width read when AutoSize is off. In AutoSize mode subRedimensiona overwrites it with the
    ''' computed combo width, so proCajaLargoTexto only has a lasting effect with AutoSize off.
    ''' </summary>
    Private _intCajaTextoLargo As Integer
    Public Event Click(sender As Object, e As EventArgs)
    Public Event SelectedIndexChanged(sender As Object, e As EventArgs)


    ''' <summary>
    ''' Lays out the three children from the current control width, label width and button
    ''' visibility; the button is always forced to 26x22 first.
    ''' </summary>
    Private Sub subRedimensiona()
        Dim intAltura As Integer
        _blnProcesoActualizacion = True

        ' The row takes the taller of combo and label, so neither is clipped.
        If cbCombo00.Height > lEtiqueta.Height Then
            intAltura = cbCombo00.Height
        Else
            intAltura = lEtiqueta.Height
        End If

        Me.Height = intAltura
        bAbre.Width = 26
        bAbre.Height = 22

        ' Example: control width 300, label 60, button visible gives combo at x 60 with width 214
        ' and the button at x 274.
        If AutoSize Then
            cbCombo00.Location = New Point(lEtiqueta.Width, 0)

            If bAbre.Visible Then
                cbCombo00.Width = Me.Width - lEtiqueta.Width - bAbre.Width
            Else
                cbCombo00.Width = Me.Width - lEtiqueta.Width
            End If
            _intCajaTextoLargo = cbCombo00.Width
        Else
            ' Example: control width 300, box width 200, button visible gives combo width 174 at x
            ' 100, button at x 274, and the label ending at x 100. The stored width covers combo
            ' plus button.
            If bAbre.Visible Then
                cbCombo00.Width = _intCajaTextoLargo - Me.bAbre.Width
            Else
                cbCombo00.Width = _intCajaTextoLargo
            End If
            cbCombo00.Location = New Point(Me.Width - _intCajaTextoLargo, 0)
        End If

        ' With AutoSize on, the label's width follows its text, and its Resize handler triggers
        ' another layout pass.
        lEtiqueta.AutoSize = True
        If AutoSize Then
            ' Centres the label vertically within the row height.
            lEtiqueta.Location = New Point(0, (intAltura - lEtiqueta.Height) / 2)
        Else
            If bAbre.Visible Then
                lEtiqueta.Location = New Point(Me.Width - lEtiqueta.Width - cbCombo00.Width - bAbre.Width, (intAltura - lEtiqueta.Height) / 2)
            Else
                lEtiqueta.Location = New Point(Me.Width - lEtiqueta.Width - cbCombo00.Width, (intAltura - lEtiqueta.Height) / 2)
            End If
        End If

        If AutoSize Then
            If bAbre.Visible Then bAbre.Location = New Point(lEtiqueta.Width + cbCombo00.Width, 0)
        Else
            If bAbre.Visible Then bAbre.Location = New Point(Me.Width - bAbre.Width, 0)
        End If

        _blnProcesoActualizacion = False
    End Sub

    ' Mono, al escalar un formulario con AutoScale, escala también los hijos después de que subRedimensiona
    ' los haya colocado con el nuevo ancho; el control auto dimensionado crecía entonces a su medida y el
    ' botón quedaba fuera del formulario. Se vuelven a colocar a partir del tamaño escalado.
    Protected Overrides Sub ScaleCore(dx As Single, dy As Single)
        MyBase.ScaleCore(dx, dy)
        subRedimensiona()
    End Sub

    Public Sub subAddItem(strId As String, strDescripcion As String)
        ' Only entries in this format can be parsed back by the id and text readers below.
        cbCombo00.Items.Add("[" & strId & "] " & strDescripcion)
    End Sub

    Public Function strIdSelecionado() As String
        Try

            strIdSelecionado = cbCombo00.SelectedItem
            ' Entries are read as written by subAddItem. For "[12] Pago" the part after the first
            ' "[" is "12] Pago", cut before the first "]" to give "12". With no selection the item
            ' is Nothing, the split throws, and the result is "".
            strIdSelecionado = strIdSelecionado.Split("[")(1).Substring(0, strIdSelecionado.Split("[")(1).IndexOf("]"))
        Catch ex As Exception
            strIdSelecionado = ""
        End Try
    End Function

    Public Function strIdSelecionado(ByVal SelectedIndex As Integer) As String
        Try

            ' Setting the index raises SelectedIndexChanged before the id is read. An out-of-range
            ' index throws and yields "".
            Me.cbCombo00.SelectedIndex = SelectedIndex
            strIdSelecionado = strIdSelecionado()
        Catch ex As Exception
            strIdSelecionado = ""
        End Try
    End Function

    Public Function strTextoSelecionado() As String
        Try

            strTextoSelecionado = cbCombo00.SelectedItem
            ' For "[12] Pago", "12] Pago" has its first "]" at index 2, and skipping it plus the
            ' following space leaves "Pago"; no selection gives "".
            strTextoSelecionado = strTextoSelecionado.Split("[")(1).Substring(strTextoSelecionado.Split("[")(1).IndexOf("]") + 2)
        Catch ex As Exception
            strTextoSelecionado = ""
        End Try
    End Function

    ''' <summary>
    ''' Selects the first entry whose bracketed id equals shtId numerically. With no match the
    ''' selection is left as it was.
    ''' </summary>
    Public Sub subIdFija(shtId As Short)
        Dim strIntId As String

        For shtContador As Short = 0 To cbCombo00.Items.Count - 1
            strIntId = cbCombo00.Items.Item(shtContador).ToString
            ' For "[12] Pago" this keeps "[12", and the next line drops up to the last "[" to
            ' leave "12"; non-numeric ids are skipped.
            strIntId = strIntId.Substring(0, strIntId.IndexOf("]"))
            strIntId = strIntId.Substring(strIntId.LastIndexOf("[") + 1, strIntId.Length - 1)
            If IsNumeric(strIntId) Then
                If CInt(strIntId) = shtId Then
                    cbCombo00.SelectedIndex = shtContador
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Public Property FlatStyle As System.Windows.Forms.FlatStyle
        Get
            Return cbCombo00.FlatStyle
        End Get
        Set(ByVal value As System.Windows.Forms.FlatStyle)
            cbCombo00.FlatStyle = value
            ' The style is applied to both the combo and the button so they match.
            bAbre.FlatStyle = value
        End Set
    End Property

    Private Sub cntCombo_FontChanged(sender As Object, e As System.EventArgs) Handles Me.FontChanged
        ' The container font is pushed to both children before the relayout, because their sizes
        ' drive the layout.
        cbCombo00.Font = Me.Font
        lEtiqueta.Font = Me.Font
        subRedimensiona()
    End Sub

    Private Sub cntCombo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        subRedimensiona()
    End Sub

    Private Sub cbCombo00_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbCombo00.SelectedIndexChanged
        ' Re-raised with the inner combo as sender, not this control.
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

    Private Sub lblEtiqueta00_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        ' Text changes on the label resize it, which is how proEtiqueta reaches the layout without
        ' calling it directly.
        subRedimensiona()
    End Sub

    Private Sub bAbre_Click(sender As System.Object, e As System.EventArgs) Handles bAbre.Click
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub bAbre_VisibleChanged(sender As Object, e As System.EventArgs) Handles bAbre.VisibleChanged
        ' Showing or hiding the button changes how much width the combo gets, so proBotonVisible
        ' relies on this to relayout.
        subRedimensiona()
    End Sub

    <Category("General")> _
<ToolboxItem(True)> _
<Description("Se auto dimensiona")> _
    Public Property proAutoSize As Boolean
        Get
            Return AutoSize
        End Get
        Set(ByVal value As Boolean)
            ' Wraps the inherited AutoSize and relayouts at once, switching between the
            ' left-stretched and right-packed modes.
            AutoSize = value
            subRedimensiona()
        End Set
    End Property

    <Category("Etiqueta")> _
<ToolboxItem(True)> _
<Description("Fija el texto de la etiqueta")> _
    Public Property proEtiqueta As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal strEtiqueta As String)
            lEtiqueta.Text = strEtiqueta
        End Set
    End Property

    <Category("Etiqueta")> _
<ToolboxItem(True)> _
<Description("Fija La alineación del texto de la etiqueta")> _
    Public Property proEtiquetaAlineacion As ContentAlignment
        Get
            Return lEtiqueta.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            lEtiqueta.TextAlign = value
        End Set
    End Property

    <Category("Etiqueta")> _
<ToolboxItem(True)> _
<Description("largo de la etiqueta")> _
    Public ReadOnly Property proEtiquetaLargoTexto As Integer
        Get
            Return lEtiqueta.Width
        End Get
    End Property

    Public ReadOnly Property Items As ComboBox.ObjectCollection
        Get
            ' The inner collection itself, so adding here skips the "[id] " prefix the parsing
            ' methods expect.
            Return cbCombo00.Items
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return cbCombo00.SelectedIndex
        End Get
        Set(value As Integer)
            cbCombo00.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property proTextoItem As String
        Get
            ' The combo's displayed text, which for subAddItem entries includes the bracketed id.
            Return cbCombo00.Text
        End Get
    End Property

    <Category("Caja Texto")> _
<ToolboxItem(True)> _
<Description("Fija el largo de la caja")> _
    Public Property proCajaLargoTexto As Integer
        Get
            Return _intCajaTextoLargo
        End Get
        Set(ByVal value As Integer)
            _intCajaTextoLargo = value
            subRedimensiona()
        End Set
    End Property

    <Category("Caja Texto")> _
<ToolboxItem(True)> _
<Description("Activa la caja de Texto")> _
    Public Property proCajaEnabled As Boolean
        Get
            Return cbCombo00.Enabled
        End Get
        Set(ByVal value As Boolean)
            cbCombo00.Enabled = value
        End Set
    End Property

    <Category("Caja Texto")> _
<ToolboxItem(True)> _
<Description("Fija el color de fondo de la caja")> _
    Public Property proCajaTipoLetra As Drawing.Font
        Get
            Return cbCombo00.Font
        End Get
        Set(ByVal value As Drawing.Font)
            ' Only the combo font changes here, and no relayout is run, unlike the control-wide
            ' FontChanged path.
            cbCombo00.Font = value
        End Set
    End Property

    <Category("Caja Texto")> _
<ToolboxItem(True)> _
<Description("Fija el color de fondo de la caja")> _
    Public Property proCajaColorFondo As Drawing.Color
        Get
            Return cbCombo00.BackColor
        End Get
        Set(ByVal value As Drawing.Color)
            cbCombo00.BackColor = value
        End Set
    End Property

    <Category("Caja Texto")> _
<ToolboxItem(True)> _
<Description("Fija el color de letra de la caja")> _
    Public Property proCajaColorLetra As Drawing.Color
        Get
            Return cbCombo00.ForeColor
        End Get
        Set(ByVal value As Drawing.Color)
            cbCombo00.ForeColor = value
        End Set
    End Property

    <Category("Botón")> _
<ToolboxItem(True)> _
<Description("Botón visible")> _
    Public Property proBotonVisible As Boolean
        Get
            Return bAbre.Visible
        End Get
        Set(ByVal value As Boolean)
            bAbre.Visible = value
        End Set
    End Property

    <Category("Botón")> _
<ToolboxItem(True)> _
<Description("Botón activo")> _
    Public Property proBotonActivo As Boolean
        Get
            Return bAbre.Enabled
        End Get
        Set(ByVal value As Boolean)
            bAbre.Enabled = value
        End Set
    End Property


End Class
