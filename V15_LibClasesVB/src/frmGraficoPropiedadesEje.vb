Public Class frmGraficoPropiedadesEje

    Const CONST_VERSION_COMPONENTE As String = "1.0"

    ' ------------------------- ATRIBUTOS DE ERROR --------------------------
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProEje"

    ''' <summary>
    ''' The descriptor prefix lets an error message be traced back to this form.
    ''' </summary>
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO &
                                            "-Error al modificar las propiedades"


    ' -------------------------------------------------
    '   C O N S T R U C T O R
    ' -------------------------------------------------
    Public Sub New(ByVal enuTipoGrafico As clsGrafico.enuTipo,
                   ByVal enuTipoEscala As clsGraficoEje.enuEscalaTipo,
                   ByVal enuGrupoEjes As clsGrafico.enuGrupoEjes)
        ' ----------------------------------------------------------------------------
        ' Llamada necesaria para el diseñador.
        ' ----------------------------------------------------------------------------
        Me.InitializeComponent()

        ' ----------------------------------------------------------------------------
        ' E S C A L A    D E   T I P O S
        ' ----------------------------------------------------------------------------
        ' Deshabilitamos la opción de combo para el tipo enuEscalaTipo
        ' ----------------------------------------------------------------------------
        cntEscalaTipo.Enabled = False

        ' ----------------------------------------------------------------------------
        ' E S C A L A    D E   U N I D A D E S
        ' ----------------------------------------------------------------------------
        ' Habilitamos o deshabilitamos los grupos de unidades 
        ' ----------------------------------------------------------------------------
        Select Case enuTipoEscala
            ' Date scales take their start from cntFechaUnidadInicial, so the numeric start and
            ' end boxes are disabled.
            Case clsGraficoEje.enuEscalaTipo.gFechaCorta
                cntUnidadFinal.Enabled = False
                cntUnidadInicial.Enabled = False

            Case clsGraficoEje.enuEscalaTipo.gFechaLarga
                cntUnidadFinal.Enabled = False
                cntUnidadInicial.Enabled = False

            ' Every scale type other than the two date ones is treated as numeric, so the date
            ' start, interval and step controls are disabled.
            Case Else
                cntFechaIncremento.Enabled = False
                cntFechaIntervalo.Enabled = False
                cntFechaUnidadInicial.Enabled = False
        End Select


        ' ----------------------------------------------------------------------------
        '   T I P O S   D E   G R A F I C O S
        ' ----------------------------------------------------------------------------
        '   Elección de las propiedades a modificar en función del tipo de gráfico
        ' ----------------------------------------------------------------------------
        Select Case enuTipoGrafico
            ' Chart types not listed in this Select keep whatever the scale block set and show
            ' inverse order.
            Case clsGrafico.enuTipo.gEstatico
                chkOrdenInverso.Visible = False

            Case clsGrafico.enuTipo.gDinamico
                chkOrdenInverso.Visible = False

            Case clsGrafico.enuTipo.gDinamicoRapido
                chkOrdenInverso.Visible = False

            Case clsGrafico.enuTipo.gActogramaEstatico
                ' On the X axis of this chart type the unit count, the start and end values and
                ' the title are all locked, and inverse order is hidden.
                If enuGrupoEjes = clsGrafico.enuGrupoEjes.gEjesX Then
                    ' Deshabilitamos las propiedades del 
                    ' eje de tipo 1D Scatter
                    chkOrdenInverso.Visible = False
                    cntNumeroUnidades.Enabled = False
                    cntUnidadFinal.Enabled = False
                    cntUnidadInicial.Enabled = False
                    cntFechaUnidadInicial.Enabled = False
                    txtTitulo.Enabled = False
                Else
                    ' This block runs after the scale block, so setting Enabled to True here
                    ' overrides it. On non-X axes both the numeric and the date start controls end
                    ' up enabled, whatever the scale type.
                    cntUnidadFinal.Enabled = True
                    cntUnidadInicial.Enabled = True
                    cntFechaUnidadInicial.Enabled = True
                End If

                ' Debido al redondeo, los ejes no tienen
                ' precisión 
                cntNumeroDigitosPrecision.Enabled = False
                ' Date interval and step stay disabled for this chart type on every axis, even
                ' when the scale is a date scale.
                cntFechaIntervalo.Enabled = False
                cntFechaIncremento.Enabled = False

            Case clsGrafico.enuTipo.gActogramaDinamico
                If enuGrupoEjes = clsGrafico.enuGrupoEjes.gEjesX Then
                    ' Deshabilitamos las propiedades del 
                    ' eje de tipo 2D Scatter
                    chkOrdenInverso.Visible = False
                    cntNumeroUnidades.Enabled = False
                    cntUnidadFinal.Enabled = False
                    cntUnidadInicial.Enabled = False
                    cntFechaUnidadInicial.Enabled = False
                    txtTitulo.Enabled = False
                Else
                    cntUnidadFinal.Enabled = True
                    cntUnidadInicial.Enabled = True
                    cntFechaUnidadInicial.Enabled = True
                End If

                ' Debido al redondeo, los ejes no tienen
                ' precisión 
                cntNumeroDigitosPrecision.Enabled = False
                cntFechaIntervalo.Enabled = False
                cntFechaIncremento.Enabled = False

            Case clsGrafico.enuTipo.gDoublePlotEstatico
                If enuGrupoEjes = clsGrafico.enuGrupoEjes.gEjesX Then
                    ' Deshabilitamos las propiedades del 
                    ' eje de tipo 1D Point
                    chkOrdenInverso.Visible = False
                    cntNumeroUnidades.Enabled = False
                    cntUnidadFinal.Enabled = False
                    cntUnidadInicial.Enabled = False
                    cntFechaUnidadInicial.Enabled = False
                    txtTitulo.Enabled = False
                Else
                    cntUnidadFinal.Enabled = True
                    cntUnidadInicial.Enabled = True
                    cntFechaUnidadInicial.Enabled = True
                End If

                ' Debido al redondeo, los ejes no tienen
                ' precisión 
                cntNumeroDigitosPrecision.Enabled = False
                cntFechaIntervalo.Enabled = False
                cntFechaIncremento.Enabled = False

            Case clsGrafico.enuTipo.gDoublePlotDinamico
                If enuGrupoEjes = clsGrafico.enuGrupoEjes.gEjesX Then
                    ' Deshabilitamos las propiedades del 
                    ' eje de tipo 2DPoint
                    chkOrdenInverso.Visible = False
                    cntNumeroUnidades.Enabled = False
                    cntUnidadFinal.Enabled = False
                    cntUnidadInicial.Enabled = False
                    cntFechaUnidadInicial.Enabled = False
                    txtTitulo.Enabled = False
                Else
                    cntUnidadFinal.Enabled = True
                    cntUnidadInicial.Enabled = True
                    cntFechaUnidadInicial.Enabled = True
                End If

                ' Debido al redondeo, los ejes no tienen
                ' precisión 
                cntNumeroDigitosPrecision.Enabled = False
                cntFechaIntervalo.Enabled = False
                cntFechaIncremento.Enabled = False
        End Select

        ' The combo lists are only filled here. The index-based properties below depend on that
        ' content, so this call has to stay in the constructor.
        subInvocacionDespuesConstructor()
    End Sub


    ' ------------------------------------------------------------------------
    '   S U B   P R O C E D I M I E N T O S    P R I V A D O S
    ' ------------------------------------------------------------------------

    ' ------------------------------------------------------------------------
    '   Procedimiento que se ejecutará al final de los constructores
    '   de la clase 
    ' ------------------------------------------------------------------------
    Private Sub subInvocacionDespuesConstructor()
        ' The lists are filled before the defaults so that any default selection has items to
        ' point at.
        subColocaValoresCombos()
        subColocaValoresDefecto()
    End Sub


    ' ------------------------------------------------------------------------
    '   Coloca los valores de las listas de los combos
    ' ------------------------------------------------------------------------
    Private Sub subColocaValoresCombos()
        ' Creamos la lista
        cntEscalaTipo.Items.Clear()

        ' -------------------------------------------------
        '   Segundos
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[00] Segundos")

        ' -------------------------------------------------
        '   Minutos
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[01] Minutos")

        ' -------------------------------------------------
        '   Horas
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[02] Horas")

        ' -------------------------------------------------
        '   Dias
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[03] Dias")

        ' -------------------------------------------------
        '   Unidades
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[04] Unidades")

        ' ------------------------------------------------- 
        '   Fecha Larga
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[05] Fecha Larga")

        ' ------------------------------------------------- 
        '   Fecha Corta
        ' -------------------------------------------------
        cntEscalaTipo.Items.Add("[06] Fecha Corta")

        ' The bracketed codes line up with DateInterval (Year = 0, Month = 2, Day = 4).
        ' proUnidadesIncrementoFechaIntervalo casts the selected id straight to that enum, so the
        ' codes and the enum must stay in step.
        cntFechaIntervalo.Items.Add("[00] Año")
        cntFechaIntervalo.Items.Add("[02] Mes")
        cntFechaIntervalo.Items.Add("[04] Día")

        ' Limpiamos y creamos la lista
        cntTipoUnidades.Items.Clear()
        ' The ids "00" and "01" are cast to enuGridTipo by proGridUnidadesTipo, so they must match
        ' that enum.
        cntTipoUnidades.subAddItem("00", "-------")
        cntTipoUnidades.subAddItem("01", "_______")

        ' Limpiamos y creamos la lista
        cntTipoEntreUnidades.Items.Clear()
        ' Same ids as the unit grid; proGridEntreUnidadesTipo casts them to enuGridTipo.
        cntTipoEntreUnidades.subAddItem("00", "-------")
        cntTipoEntreUnidades.subAddItem("01", "_______")

        cntNumeroUnidades.Items.Clear()
        ' These items must stay a contiguous run starting at 1, because proUnidadesNumero turns
        ' the index into the value with plus or minus one.
        For lngCont As Integer = 0 To 1999
            cntNumeroUnidades.Items.Add(lngCont + 1)
        Next

        cntNumeroDigitosPrecision.Items.Clear()
        ' Starting at 0 keeps each index equal to its value, which
        ' proUnidadesNumeroDigitosPrecision relies on.
        For lngCont As Integer = 0 To 6
            cntNumeroDigitosPrecision.Items.Add(lngCont)
        Next

        cntNumeroMarcasEntreUnidades.Items.Clear()
        For lngCont As Integer = 0 To 9
            ' The run starts at 1, matching the plus or minus one in
            ' proUnidadesNumeroMarcasEntreUnidades.
            cntNumeroMarcasEntreUnidades.Items.Add(lngCont + 1)
        Next
    End Sub


    ' -------------------------------------------------------------------------
    '   Procedimiento que sirve como defecto para que la inserción sea
    '   más rápida
    ' -------------------------------------------------------------------------
    Private Sub subColocaValoresDefecto()
    End Sub


    ' -------------------------------------------------
    '   CLICK EN BOTON ACEPTAR
    ' -------------------------------------------------
    Private Sub cmdAceptar_Click(ByVal sender As Object,
                                 ByVal e As System.EventArgs) _
                                        Handles cmdAceptar.Click
        Try
            ' cmdAceptar has no DialogResult in the designer, unlike cmdCancelar, so it is set
            ' here. Setting it on a modal form closes the form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim frmErr As frmError = New frmError
            Dim cError As clsError = New clsError

            cError.subAnadeMensaje(ex)
            ' The message shown starts with the form descriptor, for example "frmProEje-Error al
            ' modificar las propiedades".
            frmErr.enuMuestraError(CONST_ERR_1, cError)
        End Try
    End Sub


    ' -------------------------------------------------
    '   Devuelve / Modifica la ordenación inversa
    ' -------------------------------------------------
    Property proUnidadesOrdenInverso() As Boolean
        Get
            ' Hiding chkOrdenInverso does not clear it, so the getter still returns whatever value
            ' was set.
            Return chkOrdenInverso.Checked
        End Get

        Set(ByVal value As Boolean)
            chkOrdenInverso.Checked = value
        End Set
    End Property


    ' ------------------------------------------------------------------------------
    '   Devuelve / Modifica si el Eje estará Visible
    ' ------------------------------------------------------------------------------
    Public Property proUnidadesVisible() As Boolean
        Get
            Return Me.chkUnidadesVisible.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.chkUnidadesVisible.Checked = value
        End Set
    End Property


    ' -------------------------------------------------
    '   Devuelve / Modifica la Unidad Inicial
    ' -------------------------------------------------
    Property proUnidadesUnidadInicial() As Single
        Get
            ' CSng parses with the current culture, and empty or non-numeric text throws
            ' InvalidCastException. The box starts out empty, so set this property before reading
            ' it.
            Return CSng(cntUnidadInicial.proCajaTexto)
        End Get

        Set(ByVal value As Single)
            ' ToString also uses the current culture, so a value written here parses back through
            ' the getter.
            cntUnidadInicial.proCajaTexto = value.ToString
        End Set
    End Property


    ' -------------------------------------------------
    '   Devuelve / Modifica la Unidad Final
    ' -------------------------------------------------
    Property proUnidadesUnidadFinal() As Single
        Get
            ' Same parsing rule as the start value: empty or non-numeric text throws.
            Return CSng(cntUnidadFinal.proCajaTexto)
        End Get

        Set(ByVal value As Single)
            cntUnidadFinal.proCajaTexto = value.ToString
        End Set
    End Property


    ' -------------------------------------------------
    '   Devuelve / Modifica la Unidad Fecha Inicial
    ' -------------------------------------------------
    Property proUnidadesUnidadInicialFecha() As Date
        Get
            Return cntFechaUnidadInicial.proFecha
        End Get

        Set(ByVal value As Date)
            cntFechaUnidadInicial.proFecha = value
        End Set
    End Property


    ' ---------------------------------------------------------------------------------
    '   Devuelve / Modifica el Incremento cuando la Escala Unidad es [Fecha] de tipo
    '   [Fecha Larga] o de tipo [Fecha Corta]
    ' ---------------------------------------------------------------------------------
    Property proUnidadesIncrementoFechaIntervalo() As DateInterval
        Get
            ' The selected id is cast straight to DateInterval, so only the codes added to
            ' cntFechaIntervalo give a meaningful result.
            Return CType(CInt(cntFechaIntervalo.strIdSelecionado()), DateInterval)
        End Get

        Set(ByVal value As DateInterval)
            cntFechaIntervalo.subIdFija(CShort(value))
        End Set
    End Property


    ' ---------------------------------------------------------------------------------
    '   Devuelve / Modifica el Incremento cuando la Escala Unidad es [Fecha] de tipo
    '   [Fecha Larga] o de tipo [Fecha Corta]
    ' ---------------------------------------------------------------------------------
    Property proUnidadesIncrementoUnidadFecha() As Single
        Get
            ' Same parsing rule: the step box starts out empty and throws if it is read before it
            ' is set.
            Return CSng(cntFechaIncremento.proCajaTexto)
        End Get

        Set(ByVal value As Single)
            cntFechaIncremento.proCajaTexto = CStr(value)
        End Set
    End Property


    ' -------------------------------------------------
    '   Devuelve / Modifica el Número de Dígitos de Precisión
    ' -------------------------------------------------
    Property proUnidadesNumeroDigitosPrecision() As Int16
        Get
            ' The list is 0 to 6 in order, so the index is the digit count itself. No selection
            ' reads as -1.
            Return CShort(cntNumeroDigitosPrecision.SelectedIndex)
        End Get

        Set(ByVal value As Int16)
            cntNumeroDigitosPrecision.SelectedIndex = value
        End Set
    End Property


    ' -------------------------------------------------
    '   Devuelve / Modifica el Número de Unidades
    ' -------------------------------------------------
    Property proUnidadesNumero() As Int16
        Get
            ' The list holds 1 to 2000 at indexes 0 to 1999, so the value is the index plus one.
            ' For example, index 4 reads as 5. With no selection (index -1) this returns 0.
            Return CShort(cntNumeroUnidades.SelectedIndex + 1)
        End Get

        Set(ByVal value As Int16)
            ' Reverse of the getter: a value of 5 selects index 4. Values outside 1 to 2000 fall
            ' outside the list built in subColocaValoresCombos.
            cntNumeroUnidades.SelectedIndex = value - 1
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Número de Marcas Entre Unidades
    ' ----------------------------------------------------------------------
    Property proUnidadesNumeroMarcasEntreUnidades() As Int16
        Get
            ' The list holds 1 to 10, so the index is shifted by one in the same way. For example,
            ' index 0 reads as 1 mark, and no selection reads as 0.
            Return CShort(cntNumeroMarcasEntreUnidades.SelectedIndex + 1)
        End Get

        Set(ByVal value As Int16)
            ' A value of 3 selects index 2. The valid range is 1 to 10, the same as the list.
            cntNumeroMarcasEntreUnidades.SelectedIndex = value - 1
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Tipo de la Escala
    ' ----------------------------------------------------------------------
    Property proEscalaTipo() As clsGraficoEje.enuEscalaTipo
        Get
            ' The selected id is cast straight to enuEscalaTipo, so the codes [00] to [06] in
            ' subColocaValoresCombos have to keep matching that enum's values.
            Return CType(CInt(cntEscalaTipo.strIdSelecionado()), clsGraficoEje.enuEscalaTipo)
        End Get

        Set(ByVal value As clsGraficoEje.enuEscalaTipo)
            ' The combo is disabled in the constructor, so this setter is the only way the scale
            ' type changes; the user can see it but not pick it.
            cntEscalaTipo.subIdFija(CShort(value))
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Tipo de la Letra de la Escala
    ' ----------------------------------------------------------------------
    Property proEscalaTipoLetra() As Font
        Get
            Return cntEscalaTipoLetra.proFont
        End Get

        Set(ByVal value As Font)
            cntEscalaTipoLetra.proFont = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Color de la Escala
    ' ----------------------------------------------------------------------
    Property proEscalaColor() As System.Drawing.Color
        Get
            Return cntEscalaColor.proColor
        End Get

        Set(ByVal value As System.Drawing.Color)
            cntEscalaColor.proColor = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el color del texto de la Escala
    ' ----------------------------------------------------------------------
    Property proEscalaColorTexto() As System.Drawing.Color
        Get
            Return cntEscalaColorTexto.proColor
        End Get

        Set(ByVal value As System.Drawing.Color)
            cntEscalaColorTexto.proColor = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Contenido del Título
    ' ----------------------------------------------------------------------
    Property proTitulo() As String
        Get
            ' The title box may be disabled for X axes, but its text is still read and written
            ' here.
            Return txtTitulo.Text
        End Get

        Set(ByVal value As String)
            txtTitulo.Text = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Tipo de Letra del Título
    ' ----------------------------------------------------------------------
    Property proTituloTipoLetra() As System.Drawing.Font
        Get
            Return cntTipoLetra.proFont
        End Get

        Set(ByVal value As System.Drawing.Font)
            cntTipoLetra.proFont = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Color del Título
    ' ----------------------------------------------------------------------
    Property proTituloColor() As System.Drawing.Color
        Get
            Return cntColorTitulo.proColor
        End Get

        Set(ByVal value As System.Drawing.Color)
            cntColorTitulo.proColor = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica si el grid de las unidades estará visible
    ' ---------------------------------------------------------------------- 
    Property proGridUnidadesVisible() As Boolean
        Get
            Return chkGridUnidades.Checked
        End Get

        Set(ByVal value As Boolean)
            chkGridUnidades.Checked = value
        End Set

    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Grid de Unidades
    ' ----------------------------------------------------------------------
    Property proGridUnidadesTipo() As clsGraficoEje.enuGridTipo
        Get
            Return CType(CInt(cntTipoUnidades.strIdSelecionado()), clsGraficoEje.enuGridTipo)
        End Get

        Set(ByVal value As clsGraficoEje.enuGridTipo)
            cntTipoUnidades.subIdFija(CShort(value))
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Color del Grid de Unidades
    ' ----------------------------------------------------------------------
    Property proGridUnidadesColor() As Color
        Get
            Return cntColorGridUnidades.proColor
        End Get

        Set(ByVal value As Color)
            cntColorGridUnidades.proColor = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica si el grid entre el Número de Unidades
    '   estará visible
    ' ---------------------------------------------------------------------- 
    Property proGridEntreUnidadesVisible() As Boolean
        Get
            Return chkGridEntreUnidades.Checked
        End Get

        Set(ByVal value As Boolean)
            chkGridEntreUnidades.Checked = value
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Grid entre las Unidades
    ' ----------------------------------------------------------------------
    Property proGridEntreUnidadesTipo() As clsGraficoEje.enuGridTipo
        Get
            Return CType(CInt(cntTipoEntreUnidades.strIdSelecionado()), clsGraficoEje.enuGridTipo)
        End Get

        Set(ByVal value As clsGraficoEje.enuGridTipo)
            cntTipoEntreUnidades.subIdFija(CShort(value))
        End Set
    End Property


    ' ----------------------------------------------------------------------
    '   Devuelve / Modifica el Color del Grid entre las unidades
    ' ----------------------------------------------------------------------
    Property proGridEntreUnidadesColor() As Color
        Get
            Return cntColorGridEntreUnidades.proColor
        End Get

        Set(ByVal value As Color)
            cntColorGridEntreUnidades.proColor = value
        End Set
    End Property

End Class
