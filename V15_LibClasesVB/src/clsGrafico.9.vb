' Exposes the chart's axis, cursor, zoom and free-drawing settings, mostly by forwarding reads and
' writes to the X and Y axis objects held in _clsEjesX and _clsEjesY. Most axis properties take a
' group enum and an index, check the index against the chosen array, and then touch one axis.
' Separate stored indices record which axis drives the grid, the zoom and the cursor, and buffer
' sizes are pushed to the trace objects in _clsTrazo. Cursor mode and zoom mode exclude each
' other, and each refreshes the drawing surface when it changes. The free-drawing depth setter
' rebuilds parallel arrays of paths and pens that the indexed depth accessors then read and write.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Partial Public Class clsGrafico

    'Tipo de grafico
    'Clases que definen los ejes de los primer eje de coordenadas
    '----------------------------------------------------
    'Clases que definen los ejes de los segundo eje de coordenadas
    '----------------------------------------------------
    'Definicion de zona activa de las propiedades de los ejes X
    '----------------------------------------------------
    'Definicion de zona activa de las propiedades de los ejes Y
    '----------------------------------------------------
    'Definicion de zona activa de Zoom
    '----------------------------------------------------
    'Definicion de zona activa de Zoom
    '----------------------------------------------------
    'Definicion de zona activa del Cursor
    '----------------------------------------------------
    'Definicion de zona activa del Cursor
    '----------------------------------------------------
    'Clase que define los trazos de datos del gráfico.
    '----------------------------------------------------

    '----------------------------------------------------
    'Elemento que se utiliza para hacer zooms
    'Nuevo zoom activo
    'Pluma de color para pintar el marco del zoom
    '----------------------------------------------------
    'Elemento de cursores
    'Activa cursores de interrupciones
    'Grosor de los cursores de interrupciones
    'Tipo de fuente de los cursores de interrupciones
    'Digitos de presision de los cursores de interrupcion
    'Activo cursores 
    'El cursor
    'Color de los cursores
    '----------------------------------------------------
    'Elemento para implementar dibujo libre
    'Profundidad del dibujo libre
    'Dibujo libre activo
    'Plumio de dibujo libre
    'Bffer de almacenaje de elementos del objeto
    'Superficie de pintado del grafico

    Public WriteOnly Property proEjeUnidadesUnidadInicialFecha(ByVal udtGrupo As enuGrupoEjes) As Date
        Set(ByVal Value As Date)
            ' Short counter for the loops below; each axis array is assumed to hold far fewer than
            ' 32767 entries.
            Dim shtAux As Short
            ' Unlike the indexed properties in this part, this setter copies the same start date
            ' into every axis of the chosen group. A group value other than gEjesX or gEjesY
            ' matches no Case and changes nothing.
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    ' The axis array must already be allocated, because reading .Length on Nothing
                    ' throws a NullReferenceException; an empty array makes the loop run zero
                    ' times.
                    For shtAux = 0 To _clsEjesX.Length - 1
                        _clsEjesX(shtAux).proUnidadesUnidadInicialFecha = Value
                    Next shtAux
                Case enuGrupoEjes.gEjesY
                    For shtAux = 0 To _clsEjesY.Length - 1
                        _clsEjesY(shtAux).proUnidadesUnidadInicialFecha = Value
                    Next shtAux
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Indexed pattern shared by most properties here: udtGrupo selects the X or Y array and shtId
    ''' the axis within it. For example, with three X axes shtId 0 to 2 pass the check and 3 fails
    ''' because 3 &gt; 2.
    ''' </summary>
    Public Property proEjeUnidadesIncrementoFechaIntervalo(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As DateInterval
        Get
            ' No Case Else, so an unknown group leaves the Get result at its default and makes the
            ' Set a no-op.
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    ' Or evaluates both comparisons, which does no harm here. On a bad index Exit
                    ' Property returns the implicit result variable untouched, so the caller gets
                    ' the type's default value rather than an exception.
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeUnidadesIncrementoFechaIntervalo = _clsEjesX(shtId).proUnidadesIncrementoFechaIntervalo
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeUnidadesIncrementoFechaIntervalo = _clsEjesY(shtId).proUnidadesIncrementoFechaIntervalo
            End Select

        End Get
        Set(ByVal Value As DateInterval)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    ' A bad index silently drops the write, so a caller cannot tell whether the
                    ' axis actually changed.
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proUnidadesIncrementoFechaIntervalo = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proUnidadesIncrementoFechaIntervalo = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Read-only view of the axis's proUnidadesIncrementoUnidad value; returns 0 for a bad group or
    ''' index.
    ''' </summary>
    Public ReadOnly Property proEjeUnidadesEvIncrementoUnidad(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Single
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeUnidadesEvIncrementoUnidad = _clsEjesX(shtId).proUnidadesIncrementoUnidad
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeUnidadesEvIncrementoUnidad = _clsEjesY(shtId).proUnidadesIncrementoUnidad
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Scale type of one axis, using the same bounds check; an invalid index reads back as the
    ''' enum's zero value.
    ''' </summary>
    Public Property proEjeEscalaTipo(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As clsGraficoEje.enuEscalaTipo
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaTipo = _clsEjesX(shtId).proEscalaTipo
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaTipo = _clsEjesY(shtId).proEscalaTipo
            End Select

        End Get
        Set(ByVal Value As clsGraficoEje.enuEscalaTipo)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proEscalaTipo = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proEscalaTipo = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Scale colour of one axis; a bad index reads back as Color.Empty, because that is the default
    ''' value of the Color structure.
    ''' </summary>
    Public Property proEjeEscalaColor(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Color
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaColor = _clsEjesX(shtId).proEscalaColor
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaColor = _clsEjesY(shtId).proEscalaColor
            End Select

        End Get
        Set(ByVal Value As Color)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proEscalaColor = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proEscalaColor = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Scale font of one axis; a bad index or group returns Nothing, so callers must handle a null
    ''' Font.
    ''' </summary>
    Public Property proEjeEscalaTipoLetra(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Font
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    ' Returns the axis's own Font reference as given, so whether that object is
                    ' shared with the axis depends on clsGraficoEje.
                    proEjeEscalaTipoLetra = _clsEjesX(shtId).proEscalaTipoLetra
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaTipoLetra = _clsEjesY(shtId).proEscalaTipoLetra
            End Select
        End Get
        Set(ByVal Value As Font)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proEscalaTipoLetra = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proEscalaTipoLetra = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Colour of the scale text of one axis; an invalid index gives Color.Empty and an invalid
    ''' write is ignored.
    ''' </summary>
    Public Property proEjeEscalaColorTexto(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Color
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaColorTexto = _clsEjesX(shtId).proEscalaColorTexto
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaColorTexto = _clsEjesY(shtId).proEscalaColorTexto
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proEscalaColorTexto = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proEscalaColorTexto = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Single-valued scale setting forwarded to one axis; a bad index reads 0. No range check is
    ''' made here on Value itself.
    ''' </summary>
    Public Property proEjeEscalaFraccionDesplazamientoVisualizacion(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Single
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaFraccionDesplazamientoVisualizacion = _clsEjesX(shtId).proEscalaFraccionDesplazamientoVisualizacion
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeEscalaFraccionDesplazamientoVisualizacion = _clsEjesY(shtId).proEscalaFraccionDesplazamientoVisualizacion
            End Select

        End Get
        Set(ByVal Value As Single)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proEscalaFraccionDesplazamientoVisualizacion = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proEscalaFraccionDesplazamientoVisualizacion = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Stores which axis index, per group, the grid uses, rather than a setting on an axis object.
    ''' </summary>
    Public Property proEjeGridFijaId(ByVal udtGrupo As enuGrupoEjes) As Short
        Get
            ' The Get just returns the stored index without checking it against the current array
            ' size.
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    proEjeGridFijaId = _shtEjesXGridId
                Case enuGrupoEjes.gEjesY
                    proEjeGridFijaId = _shtEjesYGridId
            End Select
        End Get
        Set(ByVal value As Short)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    ' The index is checked against the array length when it is written, so it must
                    ' be set after the axis arrays are sized; writing 2 while only two axes exist
                    ' (indices 0 and 1) is ignored.
                    If value < 0 Or value > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesXGridId = value
                Case enuGrupoEjes.gEjesY
                    If value < 0 Or value > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesYGridId = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Grid type for the unit lines of one axis, forwarded to proGridUnidadesTipo after the bounds
    ''' check.
    ''' </summary>
    Public Property proEjeGridUnidadesTipo(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As clsGraficoEje.enuGridTipo
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesTipo = _clsEjesX(shtId).proGridUnidadesTipo
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesTipo = _clsEjesY(shtId).proGridUnidadesTipo
            End Select

        End Get
        Set(ByVal Value As clsGraficoEje.enuGridTipo)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridUnidadesTipo = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridUnidadesTipo = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Visibility of the unit grid lines of one axis; a bad index reads as False, which a caller
    ''' cannot tell apart from a hidden grid.
    ''' </summary>
    Public Property proEjeGridUnidadesVisible(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Boolean
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesVisible = _clsEjesX(shtId).proGridUnidadesVisible
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesVisible = _clsEjesY(shtId).proGridUnidadesVisible
            End Select

        End Get
        Set(ByVal Value As Boolean)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridUnidadesVisible = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridUnidadesVisible = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Colour of the unit grid lines of one axis; Color.Empty on a bad index.
    ''' </summary>
    Public Property proEjeGridUnidadesColor(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Color
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesColor = _clsEjesX(shtId).proGridUnidadesColor
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridUnidadesColor = _clsEjesY(shtId).proGridUnidadesColor
            End Select

        End Get
        Set(ByVal Value As Color)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridUnidadesColor = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridUnidadesColor = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Grid type for the lines between units, kept apart from the unit-line setting so the two
    ''' grids can be styled independently.
    ''' </summary>
    Public Property proEjeGridEntreUnidadesTipo(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As clsGraficoEje.enuGridTipo
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesTipo = _clsEjesX(shtId).proGridEntreUnidadesTipo
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesTipo = _clsEjesY(shtId).proGridEntreUnidadesTipo
            End Select

        End Get
        Set(ByVal Value As clsGraficoEje.enuGridTipo)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridEntreUnidadesTipo = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridEntreUnidadesTipo = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Visibility of the grid lines between units; False on a bad index, and a write with a bad
    ''' index is dropped.
    ''' </summary>
    Public Property proEjeGridEntreUnidadesVisible(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Boolean
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesVisible = _clsEjesX(shtId).proGridEntreUnidadesVisible
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesVisible = _clsEjesY(shtId).proGridEntreUnidadesVisible
            End Select

        End Get
        Set(ByVal Value As Boolean)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridEntreUnidadesVisible = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridEntreUnidadesVisible = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Colour of the grid lines between units for one axis.
    ''' </summary>
    Public Property proEjeGridEntreUnidadesColor(ByVal udtGrupo As enuGrupoEjes, ByVal shtId As Short) As Color
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesColor = _clsEjesX(shtId).proGridEntreUnidadesColor
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    proEjeGridEntreUnidadesColor = _clsEjesY(shtId).proGridEntreUnidadesColor
            End Select

        End Get
        Set(ByVal Value As Color)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If shtId < 0 Or shtId > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesX(shtId).proGridEntreUnidadesColor = Value
                Case enuGrupoEjes.gEjesY
                    If shtId < 0 Or shtId > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _clsEjesY(shtId).proGridEntreUnidadesColor = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Index of the axis in each group that zoom works on, with the same write-time bounds check as
    ''' the grid index.
    ''' </summary>
    Public Property proEjeZoomFijaId(ByVal udtGrupo As enuGrupoEjes) As Short
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    proEjeZoomFijaId = _shtEjesXZoomId
                Case enuGrupoEjes.gEjesY
                    proEjeZoomFijaId = _shtEjesYZoomId
            End Select
        End Get
        Set(ByVal value As Short)
            ' An out-of-range value leaves the previous zoom axis index in place instead of
            ' clamping it.
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If value < 0 Or value > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesXZoomId = value
                Case enuGrupoEjes.gEjesY
                    If value < 0 Or value > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesYZoomId = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Index of the axis in each group that the cursor reads from, checked against the array length
    ''' only when written.
    ''' </summary>
    Public Property proEjeCursorFijaId(ByVal udtGrupo As enuGrupoEjes) As Short
        Get
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    proEjeCursorFijaId = _shtEjesXCursorId
                Case enuGrupoEjes.gEjesY
                    proEjeCursorFijaId = _shtEjesYCursorId
            End Select
        End Get
        Set(ByVal value As Short)
            Select Case udtGrupo
                Case enuGrupoEjes.gEjesX
                    If value < 0 Or value > _clsEjesX.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesXCursorId = value
                Case enuGrupoEjes.gEjesY
                    If value < 0 Or value > _clsEjesY.Length - 1 Then
                        Exit Property
                    End If
                    _shtEjesYCursorId = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Samples per unit for the data traces. The Get reads only trace 0 as the representative value
    ''' and returns 0 when that slot is Nothing.
    ''' </summary>
    Public Property proBufferMuestrasUnidad() As Integer
        Get
            ' _clsTrazo must be allocated with at least one element, or indexing slot 0 throws.
            If Not IsNothing(_clsTrazo(0)) Then
                proBufferMuestrasUnidad = _clsTrazo(0).proBufferMuestrasUnidad
            End If
        End Get
        Set(ByVal value As Integer)
            ' In the gDinamicoRapido chart type the write is ignored, so that mode keeps whatever
            ' per-unit buffer setting each trace already holds.
            If _enuTipo = enuTipo.gDinamicoRapido Then Exit Property


            Dim shtAux As Short
            ' Writes the value into every trace that exists and skips empty slots, so unallocated
            ' traces keep their defaults.
            For shtAux = 0 To _clsTrazo.Length - 1
                If Not IsNothing(_clsTrazo(shtAux)) Then
                    _clsTrazo(shtAux).proBufferMuestrasUnidad = value
                End If
            Next shtAux
        End Set
    End Property

    ''' <summary>
    ''' Total sample count for the fast dynamic buffer; like proBufferMuestrasUnidad, the Get
    ''' reports trace 0's value or 0 if that slot is empty.
    ''' </summary>
    Public Property proBufferDimamicoRapidoTotalMuestras() As Integer
        Get
            If Not IsNothing(_clsTrazo(0)) Then
                proBufferDimamicoRapidoTotalMuestras = _clsTrazo(0).proBufferDimamicoRapidoTotalMuestras
            End If
        End Get
        Set(ByVal value As Integer)
            ' Only a missing array is caught here. There is no check on individual elements, so
            ' every slot must hold a trace object when this is set.
            If IsNothing(_clsTrazo) Then Exit Property
            Dim shtAux As Short
            For shtAux = 0 To _clsTrazo.Length - 1
                ' Unlike proBufferMuestrasUnidad, this setter runs in every chart type.
                _clsTrazo(shtAux).proBufferDimamicoRapidoTotalMuestras = value
            Next shtAux
        End Set
    End Property

    'Activa cursores de interrupciones
    Public Property proCursorInterrupcionesActivo() As Boolean
        Get
            ' Plain flag read back as stored; this part does not act on it directly.
            proCursorInterrupcionesActivo = _blnCursorInterrupcionesActivo
        End Get
        Set(ByVal value As Boolean)
            _blnCursorInterrupcionesActivo = value
        End Set

    End Property

    ''' <summary>
    ''' The cursor font is stored by reference, so the caller's Font object becomes the one used for
    ''' cursor labels.
    ''' </summary>
    Public Property proCursorTipoLetra() As Font
        Get
            proCursorTipoLetra = _fCursorTipoLetra
        End Get
        Set(ByVal Value As Font)
            _fCursorTipoLetra = Value
        End Set
    End Property


    ''' <summary>
    ''' Cursor line thickness. It is kept both as a number and inside the pen, because the pen is
    ''' rebuilt from it.
    ''' </summary>
    Public Property proCursorGrosor() As Short
        Get
            proCursorGrosor = _shtCursorGrosor
        End Get
        Set(ByVal Value As Short)
            _shtCursorGrosor = value
            ' Pen width is fixed when the pen is built, so a new pen is created with the old
            ' colour and the new width. _pCursorPintaColor must already exist here, or reading
            ' .Color throws.
            _pCursorPintaColor = New Pen(_pCursorPintaColor.Color, value)
        End Set
    End Property

    ''' <summary>
    ''' Number of precision digits stored for cursor readouts; no range check is done on the value.
    ''' </summary>
    Public Property proCursorDigitosPrecision() As Short
        Get
            proCursorDigitosPrecision = _shtCursorDigitosPrecision
        End Get
        Set(ByVal Value As Short)
            _shtCursorDigitosPrecision = value
        End Set
    End Property

    ''' <summary>
    ''' Turning the cursor on forces zoom off, so the two mouse modes never run together. Turning it
    ''' off does not bring zoom back.
    ''' </summary>
    Public Property proCursorActivo() As Boolean
        Get
            proCursorActivo = _blnCursorActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnCursorActivo = Value
            ' Only the True case clears zoom; setting False leaves _blnZoomActivo as it was.
            If _blnCursorActivo Then
                _blnZoomActivo = False
            End If
            'Se actualizan los elementos que no se sobrescriben con el raton.
            _imgSuperficieGrafico.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Colour is read from the live pen rather than from a separate field.
    ''' </summary>
    Public Property proCursorColor() As Color
        Get
            proCursorColor = _pCursorPintaColor.Color
        End Get
        Set(ByVal Value As Color)
            ' Rebuilt with the stored thickness, so colour and thickness can be set in either
            ' order and both stick; for example, thickness 3 then red gives a red pen 3 units
            ' wide.
            _pCursorPintaColor = New Pen(Value, _shtCursorGrosor)
        End Set
    End Property

    ''' <summary>
    ''' Stores the cursor drawing style enum; no redraw is triggered here, so the change shows on
    ''' the next repaint.
    ''' </summary>
    Public Property proCursorTipo() As enuCursoresPintado
        Get
            proCursorTipo = _enuCursorTipo
        End Get
        Set(ByVal Value As enuCursoresPintado)
            _enuCursorTipo = Value
        End Set
    End Property


    '========== Zoom ===========
    Public Property proZoomActivo() As Boolean
        Get
            ' Zoom mode flag; the setter below also manages the selection frame path and turns the
            ' cursor off.
            proZoomActivo = _blnZoomActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnZoomActivo = Value
            ' Switching on allocates a fresh, empty GraphicsPath for the zoom selection frame and
            ' turns the cursor off, which mirrors proCursorActivo.
            If Value Then
                'Se crea objeto de seleccion de zoom
                _gpZoomMarco = New GraphicsPath
                _blnCursorActivo = False
            Else
                ' Switching off disposes the frame path and sets it to Nothing, so other code can
                ' test IsNothing(_gpZoomMarco) to know whether a frame exists.
                If Not IsNothing(_gpZoomMarco) Then
                    _gpZoomMarco.Dispose()
                    _gpZoomMarco = Nothing
                End If
            End If
            'Se actualizan los elementos que no se sobrescriben con el raton.
            _imgSuperficieGrafico.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Frame colour is read from the current pen.
    ''' </summary>
    Public Property proZoomColorMarco() As Color
        Get
            proZoomColorMarco = _pZoomColorMarco.Color
        End Get
        Set(ByVal Value As Color)
            ' The new pen uses the default width of 1, whatever width the previous frame pen had.
            _pZoomColorMarco = New Pen(Value)
        End Set
    End Property


    ''' <summary>
    ''' Free-drawing flag, stored only; nothing here allocates the drawing buffers, which depend on
    ''' proDibujoLibreProfundidad being set.
    ''' </summary>
    Public Property proDibujoLibreActivo() As Boolean
        Get
            proDibujoLibreActivo = _blnDibujoLibreActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnDibujoLibreActivo = Value
        End Set
    End Property


    ''' <summary>
    ''' Depth, meaning the number of free-drawing layers. Changing it throws away all existing
    ''' layers.
    ''' </summary>
    Public Property proDibujoLibreProfundidad() As Short
        Get
            proDibujoLibreProfundidad = _shtDibujoLibreProfundidad
        End Get
        Set(ByVal Value As Short)

            '------------ Plumas y buffers de almacen ---------------
            Dim intAux As Short
            ' Every stored path is disposed before the array is replaced, including paths handed
            ' in through proDibujoLibreAlmacen, so this class owns whatever has been stored.
            If Not IsNothing(_gpDibujoLibre) Then
                For intAux = 0 To _gpDibujoLibre.Length - 1
                    If Not IsNothing(_gpDibujoLibre(intAux)) Then
                        _gpDibujoLibre(intAux).Dispose()
                    End If
                Next intAux
            End If

            ' Pens stored through proDibujoLibrePen are disposed here as well, so a caller must
            ' not keep using a pen after changing the depth.
            If Not IsNothing(_pDibujoLibre) Then
                For intAux = 0 To _pDibujoLibre.Length - 1
                    If Not IsNothing(_pDibujoLibre(intAux)) Then
                        _pDibujoLibre(intAux).Dispose()
                    End If
                Next intAux
            End If

            ' ReDim without Preserve discards old contents, and its argument is the upper bound,
            ' so depth 3 gives four slots, indices 0 to 3.
            ReDim _gpDibujoLibre(Value)
            ' The pen array is given the same size as the path array, so each depth index has a
            ' matching pen slot. Pens start as Nothing until set.
            ReDim _pDibujoLibre(Value)
            ' After ReDim every slot starts as Nothing, so each one receives a new path with
            ' Winding fill, which fills overlapping shapes drawn on one layer.
            For intAux = 0 To _gpDibujoLibre.Length - 1
                If Not IsNothing(_gpDibujoLibre(intAux)) Then
                    _gpDibujoLibre(intAux).Reset()
                Else
                    _gpDibujoLibre(intAux) = New GraphicsPath
                    _gpDibujoLibre(intAux).FillMode = Drawing2D.FillMode.Winding
                End If
            Next intAux

            ' The depth is stored last, after the arrays exist, because the depth accessors use it
            ' as their only bound check.
            _shtDibujoLibreProfundidad = Value
        End Set
    End Property

    ''' <summary>
    ''' Pen for one drawing layer. Valid indices run from 0 to depth-1; for example, with depth 3
    ''' index 2 returns a pen and index 3 returns Nothing.
    ''' </summary>
    Public Property proDibujoLibrePen(ByVal shtProfundidad As Short) As Pen
        Get
            proDibujoLibrePen = Nothing
            ' Only the upper bound is checked, so a negative index still reaches the array and
            ' throws. With the default depth of 0 the limit is -1, so every non-negative index
            ' exits here, which also prevents touching the unallocated array.
            If shtProfundidad > _shtDibujoLibreProfundidad - 1 Then
                Exit Property
            End If
            proDibujoLibrePen = _pDibujoLibre(shtProfundidad)

        End Get
        Set(ByVal Value As Pen)
            If shtProfundidad > _shtDibujoLibreProfundidad - 1 Then
                Exit Property
            End If
            ' The stored pen replaces the slot without disposing the previous one, and it will be
            ' disposed by the next change to the depth.
            _pDibujoLibre(shtProfundidad) = Value


        End Set
    End Property

    ''' <summary>
    ''' Path buffer for one drawing layer, with the same 0 to depth-1 index rule as the pen
    ''' accessor.
    ''' </summary>
    Public Property proDibujoLibreAlmacen(ByVal shtProfundidad As Short) As Drawing2D.GraphicsPath
        Get
            proDibujoLibreAlmacen = Nothing
            If shtProfundidad > _shtDibujoLibreProfundidad - 1 Then
                Exit Property
            End If
            ' Returns the live path in the array, so a caller adding figures to it changes what
            ' the layer holds directly.
            proDibujoLibreAlmacen = _gpDibujoLibre(shtProfundidad)

        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.GraphicsPath)

            ' Out-of-range writes are ignored. A valid write replaces the layer's path without
            ' disposing the old one, and the new path is disposed on the next depth change.
            If shtProfundidad > _shtDibujoLibreProfundidad - 1 Then Exit Property

            _gpDibujoLibre(shtProfundidad) = Value

        End Set

    End Property

End Class
