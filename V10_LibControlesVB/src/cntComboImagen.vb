''' <summary>
''' A user control that works like a combo box whose entries are bitmaps. Each added item is drawn
''' as "[id] description" text onto its own bitmap, sized to the value box, and the chosen bitmap is
''' shown in pbValorActual. The drop-down button toggles a list of three picture boxes over a
''' background box, and a vertical bar scrolls that list once there are four or more items.
''' subRedimensiona lays out the closed control whenever the font, size, label or open button
''' changes, and subDesplegableActualiza sets visibility, images and height for the open or closed
''' state. Ids are recovered later by parsing the bracketed prefix of the stored text.
''' </summary>
Public Class cntComboImagen
    ''' <summary>
    ''' True while the list is dropped down; subRedimensiona does nothing while it is set, and each
    ''' collapse path sets it False before calling subDesplegableActualiza.
    ''' </summary>
    Dim _blnDesplegable As Boolean = False
    Dim _blnProcesoActualizacion As Boolean
    ''' <summary>
    ''' Font used to draw item text; the constructor and FontChanged keep it equal to the control's
    ''' Font.
    ''' </summary>
    Dim _fTipoLetra As Font
    Dim _intAncho As Integer
    'Matriz dinamica, sentencias pr ejemplo: ReDim Preserve arrArreglo(5) , ReDim Preserve arrArreglo(7)
    Dim _bItems() As Drawing.Bitmap
    ''' <summary>
    ''' Item text, with _bItems and _sngItemsPosicionPixelX, forms parallel arrays indexed 0 to
    ''' _shtItemsNumero - 1, and subAddItem grows all three together.
    ''' </summary>
    Dim _strItems() As String
    Dim _sngItemsPosicionPixelX() As Single
    ''' <summary>
    ''' Count of items; every index check in the class compares against it rather than against the
    ''' array lengths.
    ''' </summary>
    Dim _shtItemsNumero As Int16 = 0
    ''' <summary>
    ''' -1 means nothing is selected.
    ''' </summary>
    Dim _shtItemsSelectedIndex As Int16 = -1

#Region "EVENTO CLICK DEL CONTROL"    'para hacer publico el evento Click
    ''' <summary>
    ''' Raised only when the open button bAbre is clicked, not when an item is picked from the list.
    ''' </summary>
    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "SUBS, PAMTALLA DE DESPLIEGE DIMENSIONES, ITEMS ADD, ETC"
    ''' <summary>
    ''' Lays out the closed control from left to right: label, value box, drop-down button, then the
    ''' open button when it is visible; the three item boxes, their background and the scroll bar
    ''' are placed under the value box for later use.
    ''' </summary>
    Private Sub subRedimensiona()
        Dim intAlto As Integer
        ' Skipped while dropped down, so a resize does not shrink the control back over the open
        ' list.
        If _blnDesplegable Then
            Exit Sub
        End If
        _blnProcesoActualizacion = True
        'ALTURA DEL CONTROL CNTCOMBOIMAGEN SEGUN VALOR MAYOR DE VALOR o LABEL
        If pbValorActual.Height > lEtiqueta.Height Then
            intAlto = pbValorActual.Height
        Else
            intAlto = lEtiqueta.Height
        End If
        Me.Height = intAlto
        'ALTURA Y ANCHO DE BOTONES ABRE Y DESPLIEGUE, fijos
        bAbre.Width = 26
        bAbre.Height = 22
        bDespliega.Width = 20
        bDespliega.Height = bAbre.Height
        'POSICION PICTUREBOX VALOR, antes mide pbValorActual para calcular su tamaño
        pbValorActual.Location = New Point(lEtiqueta.Width, 0)
        If bAbre.Visible Then
            ' The value box takes the width left over, e.g. Me.Width 200, label 50, both buttons
            ' shown: 200 - 50 - 26 - 20 = 104.
            pbValorActual.Width = Me.Width - lEtiqueta.Width - bAbre.Width - bDespliega.Width
        Else
            pbValorActual.Width = Me.Width - lEtiqueta.Width - bDespliega.Width
        End If
        pbValorActual.Height = bAbre.Height
        ' Item boxes are 2 pixels narrower and inset 1 pixel so they sit inside pbFondo; each one
        ' is stacked one item height below the previous one.
        pbItem1.Width = pbValorActual.Width - 2
        pbItem1.Height = pbValorActual.Height
        pbItem1.Location = New Point(lEtiqueta.Width + 1, pbValorActual.Height + 1)
        pbItem2.Width = pbValorActual.Width - 2
        pbItem2.Height = pbValorActual.Height
        pbItem2.Location = New Point(lEtiqueta.Width + 1, pbValorActual.Height + pbItem1.Height + 1)
        pbItem3.Width = pbValorActual.Width - 2
        pbItem3.Height = pbValorActual.Height
        pbItem3.Location = New Point(lEtiqueta.Width + 1, pbValorActual.Height + pbItem1.Height + pbItem2.Height + 1)
        pbFondo.Width = bDespliega.Width + pbValorActual.Width + 1
        ' Three item heights plus 2 border pixels; subDesplegableActualiza recalculates this when
        ' the list opens.
        pbFondo.Height = pbValorActual.Height * 3 + 2
        pbFondo.Location = New Point(lEtiqueta.Width, pbValorActual.Height)
        vsbNavegacion.Width = bDespliega.Width
        vsbNavegacion.Height = pbValorActual.Height * 3
        vsbNavegacion.Location = New Point(lEtiqueta.Width + pbValorActual.Width, pbValorActual.Height + 1)
        'CENTRAR LABEL CON NUEVA ALTURA, SEGUN LABEL_PICTURE_BOTONES
        lEtiqueta.Location = New Point(0, (intAlto - lEtiqueta.Height) / 2)
        If bAbre.Visible Then bAbre.Location = New Point(lEtiqueta.Width + pbValorActual.Width + bDespliega.Width, 0)
        bDespliega.Location = New Point(lEtiqueta.Width + pbValorActual.Width, 0)
        _blnProcesoActualizacion = False
    End Sub
    ''' <summary>
    ''' Applies _blnDesplegable: it shows or hides the list parts, fills the item boxes, and sets
    ''' the control's height so the open list lies inside its bounds.
    ''' </summary>
    Private Sub subDesplegableActualiza()
        vsbNavegacion.Visible = _blnDesplegable
        pbItem1.Visible = _blnDesplegable
        pbItem2.Visible = _blnDesplegable
        pbItem3.Visible = _blnDesplegable
        pbFondo.Visible = _blnDesplegable
        'Si _blnDesplegable=True entonces hay que actualizar visibles, imagenes, etc
        If _blnDesplegable Then
            'NO ES NECESARIO USAR BARRA VERTICAL
            If _shtItemsNumero < 4 Then
                vsbNavegacion.Visible = False
                pbItem1.Visible = False
                pbItem2.Visible = False
                pbItem3.Visible = False
                'SI NO HAY ELEMENTOS PEQUEÑA LISTA MOSTRAR CON SEÑAL VISUAL (100*5)
                If IsNothing(_bItems) OrElse _bItems.Length = 0 Then
                    ' With no items, a 5 pixel strip shows that the list is empty.
                    pbFondo.Height = 5
                Else
                    'ITEM1
                    If _bItems.Length - 1 >= 0 Then
                        pbItem1.Image = _bItems(0)
                        pbItem1.Visible = True
                        pbFondo.Height = pbValorActual.Height
                    End If
                    'ITEM2
                    If _bItems.Length - 1 >= 1 Then
                        pbItem2.Image = _bItems(1)
                        pbItem2.Visible = True
                        pbFondo.Height = pbFondo.Height + pbValorActual.Height
                    End If
                    'ITEM3
                    If _bItems.Length - 1 >= 2 Then
                        pbItem3.Image = _bItems(2)
                        pbItem3.Visible = True
                        pbFondo.Height = pbFondo.Height + pbValorActual.Height
                    End If
                    'OJO, SI NO HAY ELEMENTOS, NO DEFINE ALTYRA
                    pbFondo.Height = pbFondo.Height + 2
                End If
            Else
                'NECESARIO USAR BARRA VERTICAL
                vsbNavegacion.Visible = True
                vsbNavegacion.Minimum = 0
                ' Maximum is count - 3 so that Value + 2 still indexes the last item, e.g. with 10
                ' items, Maximum 7 shows items 7, 8 and 9.
                vsbNavegacion.Maximum = _shtItemsNumero - 3
                pbItem1.Image = _bItems(vsbNavegacion.Value)
                pbItem2.Image = _bItems(vsbNavegacion.Value + 1)
                pbItem3.Image = _bItems(vsbNavegacion.Value + 2)
                pbFondo.Height = pbValorActual.Height * 3 + 2
            End If
            'ALTURA DEL CONTROL COMBO SEGUN PICTURE FONDO DESPLIEGA ELEMENTOS
            If pbValorActual.Height > lEtiqueta.Height Then
                Me.Height = pbFondo.Height + pbValorActual.Height
            Else
                Me.Height = pbFondo.Height + lEtiqueta.Height
            End If
        Else
            'ALTURA DEL CONTROL COMBO SEGUN VALOR MAYOR DE VALOR o LABEL
            If pbValorActual.Height > lEtiqueta.Height Then
                Me.Height = pbValorActual.Height
            Else
                Me.Height = lEtiqueta.Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends one item: it grows the three arrays by one slot, renders "[strId] strDescripcion"
    ''' onto a new bitmap the size of the value box, and stores the measured text width. The bitmap
    ''' is drawn only here, so later font or size changes do not redraw existing items.
    ''' </summary>
    Public Sub subAddItem(ByVal strId As String, ByVal strDescripcion As String)
        'EL VALOR DE ID SE DEBE AGREGAR ENTRE [] PARA QUE SE PUEDA RECUPERAR
        ReDim Preserve _strItems(_shtItemsNumero)
        ReDim Preserve _bItems(_shtItemsNumero)
        ReDim Preserve _sngItemsPosicionPixelX(_shtItemsNumero)
        _bItems(_shtItemsNumero) = New Drawing.Bitmap(pbValorActual.Width, pbValorActual.Height)
        _strItems(_shtItemsNumero) = "[" & strId & "] " & strDescripcion
        Dim g As Graphics
        g = Graphics.FromImage(_bItems(_shtItemsNumero))
        Dim tam As System.Drawing.SizeF
        tam = g.MeasureString(_strItems(_shtItemsNumero), _fTipoLetra)
        ' The measured text width is returned by proImagenPosicionX, so callers can draw further
        ' content, such as a bar code, to the right of the text.
        _sngItemsPosicionPixelX(_shtItemsNumero) = tam.Width
        Using br As New System.Drawing.SolidBrush(Me.ForeColor)
            ' Text starts at x 0 and is centred vertically in the bitmap.
            g.DrawString(_strItems(_shtItemsNumero), _fTipoLetra, br, 0, (pbValorActual.Height - tam.Height) / 2)
        End Using
        g.Dispose()
        pbValorActual.Refresh()
        ' Incremented last, so the new item's index equals the count before the call.
        _shtItemsNumero += 1
    End Sub
    ''' <summary>
    ''' Removes all items: it releases the item box images, disposes every bitmap, empties the
    ''' arrays and clears the selection. The position array keeps its size until the next subAddItem
    ''' resizes it.
    ''' </summary>
    Public Sub subClearItem()
        pbItem1.Image = Nothing
        pbItem2.Image = Nothing
        pbItem3.Image = Nothing
        If Not IsNothing(_bItems) Then
            For Each bItem As Drawing.Bitmap In _bItems
                If Not IsNothing(bItem) Then bItem.Dispose()
            Next
        End If
        ReDim _strItems(-1)
        ReDim _bItems(-1)
        pbValorActual.Image = Nothing
        pbValorActual.Refresh()
        _shtItemsNumero = 0
        _shtItemsSelectedIndex = -1
        ' Resets the scroll position so the next opened list starts at the first item.
        vsbNavegacion.Value = 0
    End Sub
#End Region
#Region "FUNC"
    ''' <summary>
    ''' Returns the id of the selected item by cutting the text between "[" and the first "]": for
    ''' "[12] Foo", Substring(0, 3) gives "[12", then Substring(1, 2) gives "12". With no selection,
    ''' index -1 throws and "" is returned.
    ''' </summary>
    Public Function strIdSelecionado() As String
        Dim strId As String
        Try
            'EL VALO DEL ID VIENE ENTRE [] PARA QUE SE PUEDA RECUPERAR
            strId = _strItems(_shtItemsSelectedIndex)
            strId = strId.Substring(0, strId.IndexOf("]"))
            strId = strId.Substring(strId.LastIndexOf("[") + 1, strId.Length - 1)
        Catch ex As Exception
            strId = ""
        End Try
        Return strId
    End Function
    ''' <summary>
    ''' Selects SelectedIndex and returns its id. An index at or above the item count leaves the
    ''' earlier selection in place, and that item's id is returned; a value outside the Int16 range
    ''' fails the conversion and gives "".
    ''' </summary>
    Public Function strIdSelecionado(ByVal SelectedIndex As Int32) As String
        Dim strId As String
        Try
            Me.SelectedIndex = SelectedIndex
            strId = strIdSelecionado()
        Catch ex As Exception
            strId = ""
        End Try
        Return strId
    End Function
#End Region
    'PROCESO: PARA FIJAR UNA ID Y RECUPARAR SU POSICION
    Public Sub subIdFija(ByVal shtId As Int16)
        Dim strId As String
        For I As Int16 = 0 To _shtItemsNumero - 1
            strId = _strItems(I)
            strId = strId.Substring(0, strId.IndexOf("]"))
            strId = strId.Substring(strId.LastIndexOf("[") + 1, strId.Length - 1)
            If IsNumeric(strId) Then
                If CInt(strId) = shtId Then
                    SelectedIndex = I
                    Exit Sub
                End If
            End If
        Next
    End Sub
#Region "PROPIEDADES"
    Public Property proEtiqueta() As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal strValor As String)
            lEtiqueta.Text = strValor
        End Set
    End Property
    ''' <summary>
    ''' Only the open button's style is set.
    ''' </summary>
    Public Property FlatStyle() As FlatStyle
        Get

        End Get
        Set(ByVal estValor As FlatStyle)
            bAbre.FlatStyle = estValor
        End Set
    End Property
    ''' <summary>
    ''' Changing the open button's visibility raises VisibleChanged, which re-runs the layout so the
    ''' value box widens or narrows.
    ''' </summary>
    Public Property proBotonVisible() As Boolean
        Get
            Return bAbre.Visible
        End Get
        Set(ByVal blnValor As Boolean)
            bAbre.Visible = blnValor
        End Set
    End Property
    Public Property proBotonActivo() As Boolean
        Get
            Return bAbre.Enabled
        End Get
        Set(ByVal blnValor As Boolean)
            bAbre.Enabled = blnValor
        End Set
    End Property
    ''' <summary>
    ''' Both accessors keep the control's own AutoSize off; the getter reports the label's AutoSize
    ''' setting.
    ''' </summary>
    <System.ComponentModel.Category("General"), _
    System.ComponentModel.Description("Se auto dimensiona"), _
    System.ComponentModel.ToolboxItem(True)> _
    Public Property proAutoSize() As Boolean
        Get
            AutoSize = False
            Return lEtiqueta.AutoSize
        End Get
        Set(ByVal blnValor As Boolean)
            AutoSize = False
        End Set
    End Property
    ''' <summary>
    ''' Returns the taller of the value box and the label, the same height the closed control uses.
    ''' </summary>
    Public ReadOnly Property proAncho() As Integer
        Get
            If pbValorActual.Height > lEtiqueta.Height Then
                Return pbValorActual.Height
            Else
                Return lEtiqueta.Height
            End If
        End Get
    End Property
    ''' <summary>
    ''' Width of the value box, which is also the width given to each item bitmap added after the
    ''' last layout.
    ''' </summary>
    Public ReadOnly Property proLargoEfectivo() As Integer
        Get
            Return pbValorActual.Width
        End Get
    End Property
    ''' <summary>
    ''' Setting a negative value clears the selection and the shown image; a value at or above the
    ''' item count is ignored.
    ''' </summary>
    Public Property SelectedIndex() As Int16
        Get
            Return _shtItemsSelectedIndex
        End Get
        Set(ByVal value As Int16)
            If value <= -1 Then
                _shtItemsSelectedIndex = -1
                pbValorActual.Image = Nothing
            Else
                If value < _shtItemsNumero Then
                    _shtItemsSelectedIndex = value
                    pbValorActual.Image = _bItems(_shtItemsSelectedIndex)
                End If
            End If
        End Set
    End Property
    'GRAPFICS, PROPIEDAD PARA AGREGAR TEXTO O CODIGO BARRA
    Default Public ReadOnly Property proImagenGraphics(ByVal _shtId As Int16) As Graphics
        Get
            ' Default indexed property: it returns a new Graphics over the item's bitmap, or
            ' Nothing for an index out of range. Drawing on it changes the same bitmap that the
            ' value box and the list show, and the caller should dispose it.
            Dim g As Graphics = Nothing
            If _shtId > -1 And _shtId < _shtItemsNumero Then
                g = Graphics.FromImage(_bItems(_shtId))
            End If
            Return g
        End Get
    End Property
    ''' <summary>
    ''' Returns the text width stored by subAddItem, or 0 for an index out of range.
    ''' </summary>
    Public ReadOnly Property proImagenPosicionX(ByVal _shtId As Int16) As Single
        Get
            Dim sngPosicionX As Single = 0
            If _shtId > -1 And _shtId < _shtItemsNumero Then
                sngPosicionX = _sngItemsPosicionPixelX(_shtId)
            End If
            Return sngPosicionX
        End Get
    End Property

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Captured after InitializeComponent, so it reflects any font set there.
        _fTipoLetra = Me.Font
    End Sub
#Region "EVENTO DE CONTROLES DEL CONTROL"
    Private Sub cntComboImagen_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        _fTipoLetra = Me.Font
        lEtiqueta.Font = Me.Font
        subRedimensiona()
    End Sub
    ''' <summary>
    ''' Losing focus, like the mouse leaving, collapses the list.
    ''' </summary>
    Private Sub cntComboImagen_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        _blnDesplegable = False
        subDesplegableActualiza()
    End Sub
    Private Sub cntComboImagen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        _blnDesplegable = False
        subDesplegableActualiza()
    End Sub
    Private Sub cntComboImagen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        subRedimensiona()
    End Sub
    'LO DEJE PARA QUE TENGA UN COMPORTAMIENTO DINAMICO AUTOSIZE
    Private Sub lblEtiqueta00_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        ' A resize of the label, for instance from AutoSize after a text change, redoes the
        ' layout.
        subRedimensiona()
    End Sub
    ''' <summary>
    ''' Picking a list box selects Value plus that box's row offset (0, 1 or 2). The field is set
    ''' directly, bypassing the SelectedIndex setter, and no event is raised.
    ''' </summary>
    Private Sub pbItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem1.Click
        _blnDesplegable = False
        subDesplegableActualiza()
        pbValorActual.Image = _bItems(vsbNavegacion.Value)
        _shtItemsSelectedIndex = vsbNavegacion.Value
    End Sub
    Private Sub pbItem1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem1.MouseEnter
        pbItem1.BackColor = System.Drawing.SystemColors.ActiveCaption
    End Sub
    Private Sub pbItem1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem1.MouseLeave
        pbItem1.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub pbItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem2.Click
        _blnDesplegable = False
        subDesplegableActualiza()
        pbValorActual.Image = _bItems(vsbNavegacion.Value + 1)
        _shtItemsSelectedIndex = vsbNavegacion.Value + 1
    End Sub
    Private Sub pbItem2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem2.MouseEnter
        pbItem2.BackColor = System.Drawing.SystemColors.ActiveCaption
    End Sub
    Private Sub pbItem2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem2.MouseLeave
        pbItem2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub pbItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem3.Click
        _blnDesplegable = False
        subDesplegableActualiza()
        pbValorActual.Image = _bItems(vsbNavegacion.Value + 2)
        _shtItemsSelectedIndex = vsbNavegacion.Value + 2
    End Sub
    Private Sub pbItem3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem3.MouseEnter
        pbItem3.BackColor = System.Drawing.SystemColors.ActiveCaption
    End Sub
    Private Sub pbItem3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbItem3.MouseLeave
        pbItem3.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub bAbre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAbre.Click
        RaiseEvent Click(sender, e)
    End Sub
    'ESTA RUTINA DEFINE EL ANCHO DE ABRE Y OTROS CONTROLES
    Private Sub bAbre_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAbre.VisibleChanged
        subRedimensiona()
    End Sub
    Private Sub bDespliega_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDespliega.Click
        ' Toggles the list open or closed.
        _blnDesplegable = Not _blnDesplegable
        subDesplegableActualiza()
    End Sub
    Private Sub vsbNavegacion_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbNavegacion.Scroll
        ' Uses e.NewValue because the Scroll event reports the position being moved to; the three
        ' boxes show that item and the next two.
        pbItem1.Image = _bItems(e.NewValue)
        pbItem2.Image = _bItems(e.NewValue + 1)
        pbItem3.Image = _bItems(e.NewValue + 2)
    End Sub
#End Region
End Class
