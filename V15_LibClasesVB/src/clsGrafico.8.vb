' Exposes the chart's per-trace and per-axis settings as properties, forwarding each read or write
' to a trace object in _clsTrazo, or to an axis object in _clsEjesX or _clsEjesY, picked by index
' and axis group. Most indexed accessors first check the index against _shtTrazosContador or the
' chosen axis array's length. When the index is out of range they leave everything unchanged and
' return the type's default value instead of throwing. A few write-only overloads apply one value
' to every trace or to every axis of a group. The legend font and frame pen, and the dynamic
' scroll type and offset, are kept in fields of the class itself.
Partial Public Class clsGrafico

#Region "Constructor"

#End Region

#Region "Trazo Declaraciones"

    'Objetos leyenda

#End Region

#Region "Properties básicas"

    ''' <summary>
    ''' The Font object is stored and returned as-is; no copy is made in this accessor, so the
    ''' caller and the legend share the same instance.
    ''' </summary>
    Public Property proLeyendaTipoLetra() As Font
        Get
            proLeyendaTipoLetra = _fLeyendaTipoLetra
        End Get
        Set(ByVal value As Font)
            _fLeyendaTipoLetra = value
        End Set
    End Property
    ''' <summary>
    ''' Works through the same _pLeyendaColorMarco field as proLeyendaColorLibrePen; the getter
    ''' reports only the pen's colour, and the setter swaps in a new one-pixel-wide Pen, dropping
    ''' any width or dash style set earlier through the pen accessor.
    ''' </summary>
    Public Property proLeyendaColorMarco() As System.Drawing.Color
        Get
            proLeyendaColorMarco = _pLeyendaColorMarco.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            _pLeyendaColorMarco = New Pen(value)
        End Set
    End Property
    ''' <summary>
    ''' Gives direct access to the frame pen, so a pen assigned here sets width and style too; e.g.
    ''' assigning New Pen(Color.Red, 3) makes proLeyendaColorMarco read back Red while the pen keeps
    ''' width 3.
    ''' </summary>
    Public Property proLeyendaColorLibrePen() As Pen
        Get
            proLeyendaColorLibrePen = _pLeyendaColorMarco
        End Get
        Set(ByVal value As Pen)
            _pLeyendaColorMarco = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; this accessor does no validation and starts no redraw.
    ''' </summary>
    Public Property proDinamicoScrollTipo() As clsGrafico.enuScrollTipo
        Get
            proDinamicoScrollTipo = Me._enuDinamicoScrollTipo
        End Get
        Set(ByVal Value As clsGrafico.enuScrollTipo)
            Me._enuDinamicoScrollTipo = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Single is accepted, including zero and negative values; nothing here limits the range.
    ''' </summary>
    Public Property proDinamicoContinuoDesplazamiento() As System.Single
        Get
            proDinamicoContinuoDesplazamiento = Me._sngDinamicoContinuoDesplazamiento
        End Get
        Set(ByVal Value As System.Single)
            Me._sngDinamicoContinuoDesplazamiento = Value
        End Set
    End Property

#End Region

#Region "Properties Trazo"

    ''' <summary>
    ''' Default indexed property, so grafico(n) reads or writes the title of trace n. Valid n runs
    ''' from 0 to _shtTrazosContador - 1; e.g. with 3 traces grafico(3) returns "" and assigning
    ''' grafico(3) = "x" changes nothing. With no traces the upper bound becomes -1, so every index
    ''' is out of range.
    ''' </summary>
    Default Public Property proTrazoTitulo(ByVal shtNumeroTrazo As Short) As String
        Get
            Dim strTitulo As String = ""

            ' Or evaluates both comparisons without short-circuiting, which is harmless because
            ' neither touches the array; the empty Then branch is the out-of-range case and leaves
            ' strTitulo as "".
            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                strTitulo = _clsTrazo(shtNumeroTrazo).proTitulo
            End If

            proTrazoTitulo = strTitulo
        End Get
        Set(ByVal Value As String)

            ' An out-of-range write is dropped without raising an error, so the caller gets no
            ' signal that nothing changed.
            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proTitulo = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' An out-of-range index reads as the default Color structure (Color.Empty) rather than
    ''' throwing.
    ''' </summary>
    Public Property proTrazoColor(ByVal shtNumeroTrazo As Short) As System.Drawing.Color
        Get
            Dim lngColor As Color

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                lngColor = _clsTrazo(shtNumeroTrazo).proColor
            End If

            proTrazoColor = lngColor
        End Get
        Set(ByVal Value As System.Drawing.Color)

            ' Same index rule as the getter: only 0 to _shtTrazosContador - 1 reaches the trace.
            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proColor = Value
            End If

        End Set
    End Property


    ''' <summary>
    ''' An out-of-range index returns enuTipo value 0, the enum default, which can't be told apart
    ''' from a real trace with that type; compare against proTrazoNumero first when the difference
    ''' matters.
    ''' </summary>
    Public Property proTrazoTipo(ByVal shtNumeroTrazo As Short) As clsGraficoTrazo.enuTipo
        Get
            Dim udtTipo As clsGraficoTrazo.enuTipo

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                udtTipo = _clsTrazo(shtNumeroTrazo).proTipo
            End If

            proTrazoTipo = udtTipo
        End Get
        Set(ByVal Value As clsGraficoTrazo.enuTipo)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proTipo = Value
            End If

        End Set
    End Property


    ''' <summary>
    ''' Out of range reads False, the same answer a hidden trace gives, and writes are ignored.
    ''' </summary>
    Public Property proTrazoVisible(ByVal shtNumeroTrazo As Short) As Boolean
        Get
            Dim blnVisible As Boolean

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                blnVisible = _clsTrazo(shtNumeroTrazo).proVisible
            End If

            proTrazoVisible = blnVisible
        End Get
        Set(ByVal Value As Boolean)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proVisible = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Two keys: the trace index and enuGrupoEjes, which picks whether the trace's X or Y axis id
    ''' is read or written. An out-of-range trace, or a group value matching neither case, reads 0
    ''' and writes nothing.
    ''' </summary>
    Public Property proTrazoEje(ByVal shtNumeroTrazo As Short, ByVal enuGrupoEjes As enuGrupoEjes) As Short
        Get
            Dim shtId As Short

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                Select Case enuGrupoEjes
                    Case enuGrupoEjes.gEjesX
                        shtId = _clsTrazo(shtNumeroTrazo).proEjeXId
                    Case enuGrupoEjes.gEjesY
                        shtId = _clsTrazo(shtNumeroTrazo).proEjeYId
                End Select
            End If

            proTrazoEje = shtId
        End Get
        Set(ByVal Value As Short)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                ' The setter keeps two pieces of trace state in step: the numeric axis id and the
                ' axis object taken from the group's array at that id. Value is not range-checked
                ' here, so it must be a valid index into the chosen array; e.g. with two Y axes
                ' only 0 and 1 work.
                Select Case enuGrupoEjes
                    Case enuGrupoEjes.gEjesX
                        _clsTrazo(shtNumeroTrazo).proEjeXId = Value
                        ' The id is stored first and then the axis object at that index, so the
                        ' trace draws against the same axis its id names.
                        _clsTrazo(shtNumeroTrazo).proEjeX = _clsEjesX(Value)
                    Case enuGrupoEjes.gEjesY
                        _clsTrazo(shtNumeroTrazo).proEjeYId = Value
                        _clsTrazo(shtNumeroTrazo).proEjeY = _clsEjesY(Value)
                End Select
            End If

        End Set
    End Property


    ''' <summary>
    ''' This is the count of traces, not the highest index: a value of 4 means traces 0 to 3 are
    ''' valid for every indexed trace accessor above and below.
    ''' </summary>
    Public ReadOnly Property proTrazoNumero() As Short
        Get
            proTrazoNumero = _shtTrazosContador
        End Get
    End Property

    ''' <summary>
    ''' Per-trace flag; out-of-range reads return False and out-of-range writes are ignored.
    ''' </summary>
    Public Property proTrazoGuardaValores(ByVal shtNumeroTrazo As Short) As Boolean
        Get
            Dim blnGuarda As Boolean

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                blnGuarda = _clsTrazo(shtNumeroTrazo).proGuardamosValores
            End If

            proTrazoGuardaValores = blnGuarda
        End Get
        Set(ByVal Value As Boolean)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proGuardamosValores = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Overload without an index that sets the flag on each existing trace 0 to _shtTrazosContador
    ''' - 1; with zero traces the loop body never runs, and traces added later don't take this value
    ''' from here.
    ''' </summary>
    Public WriteOnly Property proTrazoGuardaValores() As Boolean
        Set(ByVal Value As Boolean)
            Dim shtContador As Short

            For shtContador = 0 To _shtTrazosContador - 1
                _clsTrazo(shtContador).proGuardamosValores = Value
            Next shtContador

        End Set
    End Property

    ''' <summary>
    ''' The trace's buffer count passes through CShort, so a count above 32767 makes CShort throw
    ''' OverflowException instead of returning a clipped value; an out-of-range trace returns 0.
    ''' </summary>
    Public ReadOnly Property proTrazoMuestras(ByVal shtNumeroTrazo As Short) As Short
        Get
            Dim shtMuestras As Short

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                shtMuestras = CShort(_clsTrazo(shtNumeroTrazo).proBufferNumero)
            End If

            proTrazoMuestras = shtMuestras
        End Get
    End Property


    ''' <summary>
    ''' Line width is forwarded unchanged, so zero or negative values reach the trace as given; out
    ''' of range reads 0.
    ''' </summary>
    Public Property proTrazoGrosor(ByVal shtNumeroTrazo As Short) As Short
        Get
            Dim shtGrosor As Short

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                shtGrosor = _clsTrazo(shtNumeroTrazo).proGrosor
            End If

            proTrazoGrosor = shtGrosor
        End Get
        Set(ByVal Value As Short)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proGrosor = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Block colour follows the same rule as proTrazoColor: out of range reads Color.Empty and
    ''' writes are ignored.
    ''' </summary>
    Public Property proTrazoBloqueColor(ByVal shtNumeroTrazo As Short) As System.Drawing.Color
        Get
            Dim lngColor As Color

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                lngColor = _clsTrazo(shtNumeroTrazo).proBloqueColor
            End If

            proTrazoBloqueColor = lngColor
        End Get
        Set(ByVal Value As System.Drawing.Color)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proBloqueColor = Value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Reads outside 0 to _shtTrazosContador - 1 return 0, but the setter has no such check, so
    ''' callers must pass an existing trace index when writing.
    ''' </summary>
    Public Property proTrazoBloqueGrosor(ByVal shtNumeroTrazo As Short) As Short
        Get
            Dim shtGrosor As Short

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                shtGrosor = _clsTrazo(shtNumeroTrazo).proBloqueGrosor
            End If

            proTrazoBloqueGrosor = shtGrosor
        End Get
        Set(ByVal Value As Short)

            ' Writes straight into _clsTrazo; an index outside the array's bounds raises
            ' IndexOutOfRangeException instead of being ignored.
            _clsTrazo(shtNumeroTrazo).proBloqueGrosor = Value

        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the other trace accessors: out-of-range reads give 0 and out-of-range writes
    ''' change nothing.
    ''' </summary>
    Public Property proTrazoBloqueTamano(ByVal shtNumeroTrazo As Short) As Short
        Get
            Dim shtTamano As Short

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                shtTamano = _clsTrazo(shtNumeroTrazo).proBloqueTamano
            End If

            proTrazoBloqueTamano = shtTamano
        End Get
        Set(ByVal Value As Short)

            If shtNumeroTrazo > _shtTrazosContador - 1 Or shtNumeroTrazo < 0 Then
            Else
                _clsTrazo(shtNumeroTrazo).proBloqueTamano = Value
            End If

        End Set
    End Property


#End Region

#Region "Properties Ejes"

    ''' <summary>
    ''' Axis accessors take a group (X or Y) plus an index into that group's array. This one does
    ''' not check shtId, so it must lie within _clsEjesX or _clsEjesY; a group value matching
    ''' neither case reads False and writes nothing.
    ''' </summary>
    Public Property proEjeVisible(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Boolean
        Get
            Dim blnVisible As Boolean

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    blnVisible = _clsEjesX(shtId).proVisible
                Case enuGrupoEjes.gEjesY
                    blnVisible = _clsEjesY(shtId).proVisible
            End Select

            proEjeVisible = blnVisible
        End Get
        Set(ByVal value As Boolean)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    _clsEjesX(shtId).proVisible = value
                Case enuGrupoEjes.gEjesY
                    _clsEjesY(shtId).proVisible = value
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Returns the length of the chosen group's array, e.g. 3 X axes gives 3 and valid X ids 0 to
    ''' 2; a group value matching neither case returns 0.
    ''' </summary>
    Public ReadOnly Property proEjeNumero(ByVal udtGrupo As enuGrupoEjes) As Short
        Get
            Dim shtSalida As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    shtSalida = CShort(_clsEjesX.Length)
                Case enuGrupoEjes.gEjesY
                    shtSalida = CShort(_clsEjesY.Length)
            End Select

            proEjeNumero = shtSalida
        End Get
    End Property

    ''' <summary>
    ''' The getter returns one axis's background colour, but the setter ignores udtGrupo and shtId
    ''' and passes the value to proMarcoColor, so what a later get returns depends on what
    ''' proMarcoColor does with it. The getter does not check shtId, and a group value matching
    ''' neither case returns the default Color.
    ''' </summary>
    Public Property proEjeFondoColor(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As System.Drawing.Color
        Get

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    proEjeFondoColor = _clsEjesX(shtId).proColorFondo
                Case enuGrupoEjes.gEjesY
                    proEjeFondoColor = _clsEjesY(shtId).proColorFondo
            End Select

        End Get
        Set(ByVal value As System.Drawing.Color)

            ' Every axis and the frame margins take the colour; the dark charts of the acquisition
            ' and device test windows rely on it.
            proMarcoColor = value

        End Set
    End Property


    ''' <summary>
    ''' From here on, the axis accessors check shtId against the chosen array: valid ids are 0 to
    ''' Length - 1, e.g. with 2 Y axes id 2 reads "" and an assignment to it is ignored.
    ''' </summary>
    Public Property proEjeTitulo(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As String
        Get
            Dim strTitulo As String = ""

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    ' Both comparisons are evaluated; the empty Then branch is the out-of-range
                    ' case and leaves the default result in place.
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        strTitulo = _clsEjesX(shtId).proTitulo
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        strTitulo = _clsEjesY(shtId).proTitulo
                    End If
            End Select

            proEjeTitulo = strTitulo
        End Get
        Set(ByVal Value As String)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proTitulo = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proTitulo = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Out of range, or for a group value matching neither case, the getter returns Color.Empty.
    ''' </summary>
    Public Property proEjeTituloColor(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As System.Drawing.Color
        Get
            Dim lngColor As Color

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        lngColor = _clsEjesX(shtId).proTituloColor
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        lngColor = _clsEjesY(shtId).proTituloColor
                    End If
            End Select

            proEjeTituloColor = lngColor
        End Get
        Set(ByVal Value As System.Drawing.Color)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proTituloColor = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proTituloColor = Value
                    End If
            End Select

        End Set
    End Property


    ''' <summary>
    ''' The local named Font hides the type name inside this getter; it starts as Nothing, so an
    ''' out-of-range id or an unknown group returns Nothing, which a caller must handle before
    ''' drawing with it.
    ''' </summary>
    Public Property proEjeTituloTipoLetra(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As System.Drawing.Font
        Get
            Dim Font As Font = Nothing

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        Font = _clsEjesX(shtId).proTituloTipoLetra
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        Font = _clsEjesY(shtId).proTituloTipoLetra
                    End If
            End Select

            proEjeTituloTipoLetra = Font
        End Get
        Set(ByVal Value As System.Drawing.Font)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proTituloTipoLetra = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proTituloTipoLetra = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Out-of-range ids read False and writes to them are ignored.
    ''' </summary>
    Public Property proEjeUnidadesVisible(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Boolean
        Get
            Dim blnVisible As Boolean

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        blnVisible = _clsEjesX(shtId).proUnidadesVisible
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        blnVisible = _clsEjesY(shtId).proUnidadesVisible
                    End If
            End Select

            proEjeUnidadesVisible = blnVisible
        End Get
        Set(ByVal Value As Boolean)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesVisible = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesVisible = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Reverse-order flag for the axis units; out-of-range ids read False and writes are ignored.
    ''' </summary>
    Public Property proEjeUnidadesOrdenInverso(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Boolean
        Get
            Dim blnOrden As Boolean

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        blnOrden = _clsEjesX(shtId).proUnidadesOrdenInverso
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        blnOrden = _clsEjesY(shtId).proUnidadesOrdenInverso
                    End If
            End Select

            proEjeUnidadesOrdenInverso = blnOrden
        End Get
        Set(ByVal Value As Boolean)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesOrdenInverso = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesOrdenInverso = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' The number of units is forwarded unchanged, so this accessor does not filter out zero or
    ''' negative values; out of range reads 0.
    ''' </summary>
    Public Property proEjeUnidadesNumero(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Short
        Get
            Dim shtUnidadesNumero As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        shtUnidadesNumero = _clsEjesX(shtId).proUnidadesNumero
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        shtUnidadesNumero = _clsEjesY(shtId).proUnidadesNumero
                    End If
            End Select

            proEjeUnidadesNumero = shtUnidadesNumero
        End Get
        Set(ByVal Value As Short)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesNumero = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesNumero = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Precision digits are forwarded unchanged and not range-limited here; out of range reads 0.
    ''' </summary>
    Public Property proEjeUnidadesNumeroDigitosPrecision(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Short
        Get
            Dim shtPrecision As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        shtPrecision = _clsEjesX(shtId).proUnidadesNumeroDigitosPrecision
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        shtPrecision = _clsEjesY(shtId).proUnidadesNumeroDigitosPrecision
                    End If
            End Select

            proEjeUnidadesNumeroDigitosPrecision = shtPrecision
        End Get
        Set(ByVal Value As Short)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesNumeroDigitosPrecision = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesNumeroDigitosPrecision = Value
                    End If
            End Select

        End Set
    End Property


    ''' <summary>
    ''' Marks between units are forwarded unchanged; out-of-range ids read 0 and writes are ignored.
    ''' </summary>
    Public Property proEjeUnidadesNumeroMarcasEntreUnidades(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Short
        Get
            Dim shtMarcas As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        shtMarcas = _clsEjesX(shtId).proUnidadesNumeroMarcasEntreUnidades
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        shtMarcas = _clsEjesY(shtId).proUnidadesNumeroMarcasEntreUnidades
                    End If
            End Select

            proEjeUnidadesNumeroMarcasEntreUnidades = shtMarcas
        End Get
        Set(ByVal Value As Short)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesNumeroMarcasEntreUnidades = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesNumeroMarcasEntreUnidades = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Start of one axis's scale; out of range reads 0.0. Nothing here keeps it below
    ''' proEjeUnidadesUnidadFinal, since the two values are stored independently.
    ''' </summary>
    Public Property proEjeUnidadesUnidadInicial(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Single
        Get
            Dim sngInicio As Single

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        sngInicio = _clsEjesX(shtId).proUnidadesUnidadInicial
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        sngInicio = _clsEjesY(shtId).proUnidadesUnidadInicial
                    End If
            End Select

            proEjeUnidadesUnidadInicial = sngInicio
        End Get
        Set(ByVal Value As Single)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesUnidadInicial = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesUnidadInicial = Value
                    End If
            End Select

        End Set
    End Property


    ''' <summary>
    ''' Group-wide overload: sets the start value on every axis of the group, indexes 0 to Length -
    ''' 1; e.g. assigning 0 for gEjesY gives each Y axis a start of 0, whichever traces use them.
    ''' The loop stays inside the array, so no index check is needed.
    ''' </summary>
    Public WriteOnly Property proEjeUnidadesUnidadInicial(ByVal udtGrupo As enuGrupoEjes) As Single
        Set(ByVal Value As Single)
            Dim shtContador As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    For shtContador = 0 To _clsEjesX.Length - 1
                        _clsEjesX(shtContador).proUnidadesUnidadInicial = Value
                    Next shtContador
                Case enuGrupoEjes.gEjesY
                    For shtContador = 0 To _clsEjesY.Length - 1
                        _clsEjesY(shtContador).proUnidadesUnidadInicial = Value
                    Next shtContador
            End Select

        End Set
    End Property

    ''' <summary>
    ''' End of one axis's scale; same index rules as the start value, and no check that it is larger
    ''' than the start.
    ''' </summary>
    Public Property proEjeUnidadesUnidadFinal(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Single
        Get
            Dim sngFinal As Single

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        sngFinal = _clsEjesX(shtId).proUnidadesUnidadFinal
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        sngFinal = _clsEjesY(shtId).proUnidadesUnidadFinal
                    End If
            End Select

            proEjeUnidadesUnidadFinal = sngFinal
        End Get
        Set(ByVal Value As Single)

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesUnidadFinal = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesUnidadFinal = Value
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Group-wide end value; neither group-wide setter checks the other, so start and end can be
    ''' assigned in either order.
    ''' </summary>
    Public WriteOnly Property proEjeUnidadesUnidadFinal(ByVal udtGrupo As enuGrupoEjes) As Single
        Set(ByVal Value As Single)
            Dim shtContador As Short

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    For shtContador = 0 To _clsEjesX.Length - 1
                        _clsEjesX(shtContador).proUnidadesUnidadFinal = Value
                    Next shtContador
                Case enuGrupoEjes.gEjesY
                    For shtContador = 0 To _clsEjesY.Length - 1
                        _clsEjesY(shtContador).proUnidadesUnidadFinal = Value
                    Next shtContador
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Date-typed start of the scale; an out-of-range id or unknown group reads Date.MinValue, the
    ''' default of Date.
    ''' </summary>
    Public Property proEjeUnidadesUnidadInicialFecha(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Date
        Get
            Dim dteFecha As Date

            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        dteFecha = _clsEjesX(shtId).proUnidadesUnidadInicialFecha
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        dteFecha = _clsEjesY(shtId).proUnidadesUnidadInicialFecha
                    End If
            End Select

            proEjeUnidadesUnidadInicialFecha = dteFecha
        End Get
        Set(ByVal Value As Date)

            ' Stored apart from the Single start value; this accessor does no conversion between
            ' the date and numeric forms.
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                    Else
                        _clsEjesX(shtId).proUnidadesUnidadInicialFecha = Value
                    End If
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                    Else
                        _clsEjesY(shtId).proUnidadesUnidadInicialFecha = Value
                    End If
            End Select

        End Set
    End Property

#End Region

End Class
