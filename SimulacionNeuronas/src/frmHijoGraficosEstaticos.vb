Imports V15_LibClasesVB
Imports V15_LibClasesVB.modModuloGeneral

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  documento de gráficos estáticos (.grp): una página de
'               gráficos (clsGraficoPagina) leída de
'               <ubicación>\<nombre>.grp con subLeeDatosGrafico
' Dependencias: frmHijo, V15_LibClasesVB.clsGraficoPagina
'-----------------------------------------------------------------
Public Class frmHijoGraficosEstaticos
    Inherits frmHijo

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijGraEst"
    Public Const CONST_EXTENSION As String = ".grp"
    ' Sección de la página en el fichero (clsGraficoPagina.subGuarda con página -1)
    Private Const CONST_SECCION_PAGINA As String = "Datos Página"

    Friend WithEvents pnlGraficos As Panel

    ''' <summary>
    ''' The constructor creates this page. It stays Nothing if an exception is thrown before the
    ''' assignment, which is why the SizeChanged handler checks it.
    ''' </summary>
    Private _clsGraficoPagina As clsGraficoPagina

    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, ByRef clsError As clsError, _
                   ByVal intNumeroGraficos As Integer, ByVal enuDistribucion As enuDistribucionGraficos)

        MyBase.New()

        pnlGraficos = New Panel
        pnlGraficos.Dock = DockStyle.Fill
        pnlGraficos.BackColor = Color.White
        Me.Controls.Add(pnlGraficos)
        Me.ClientSize = New Size(640, 420)

        Try
            ' The name and location must be set first, because the page constructor on the next
            ' line reads proNombreFichero and proUbicacionFichero.
            subDocumentoNombra(strNombreFichero, strUbicacion)

            _clsGraficoPagina = New clsGraficoPagina(clsError, gclsImagenes, proNombreFichero, proUbicacionFichero, pnlGraficos, _
                                                     CType(enuDistribucion, clsGraficoPagina.enuDistribucionGraficos))
            subGraficosAnade(clsError, intNumeroGraficos)
        Catch excepcion As Exception
            ' Construction errors are collected in clsError rather than rethrown, so callers must
            ' check proHayErrores before using the form.
            clsError.subAnadeMensaje(excepcion)
        End Try

    End Sub

    'Página de gráficos del documento
    Public ReadOnly Property proGraficoPagina() As clsGraficoPagina
        Get
            Return _clsGraficoPagina
        End Get
    End Property

    ' Añade gráficos estáticos hasta tener intNumeroGraficos
    Private Sub subGraficosAnade(ByRef clsError As clsError, ByVal intNumeroGraficos As Integer)
        Dim intI As Integer
        ' The loop starts at the page's current graph count, so it only adds the missing graphs
        ' and never removes any. For example, with 1 graph and a target of 3, it adds graphs 1 and
        ' 2; with a target of 1 or less, it adds nothing.
        For intI = _clsGraficoPagina.proGraficosNumero To intNumeroGraficos - 1
            _clsGraficoPagina.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstatico, 0, 0, 1, 1)
        Next
    End Sub

    '-----------------------------------------------------------------
    ' Method:       subLeeDatosGrafico
    ' Descripcion:  lee la página de <ubicación>\<nombre>.grp; la página
    '               tiene antes tantos gráficos como indica el fichero
    '-----------------------------------------------------------------
    Public Sub subLeeDatosGrafico(ByRef clsError As clsError)

        ' For example, location "C:\Datos" and name "g" give "C:\Datos\g.grp".
        Dim strArchivoCompleto As String = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION

        Try
            If Not IO.File.Exists(strArchivoCompleto) Then
                clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLeeDatosGrafico: no existe " & strArchivoCompleto)
                Exit Sub
            End If
            ' The graph count is read before subLee so that the page already holds enough graphs
            ' for the file. Text that CInt cannot convert throws and is caught below.
            subGraficosAnade(clsError, CInt(fntLeeParametroFicheroINI(CONST_SECCION_PAGINA, "General-Número Gráficos", strArchivoCompleto)))
            _clsGraficoPagina.subLee(clsError, strArchivoCompleto, -1)
            ' Any error already in clsError, including one from before this call, skips the
            ' repaint.
            If Not clsError.proHayErrores Then _clsGraficoPagina.subPintadoActualiza(clsError)
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try

    End Sub

    Private Sub frmHijoGraficosEstaticos_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' Repaint errors go into this local object and are never shown.
        Dim clsError As New clsError

        If _clsGraficoPagina Is Nothing Or Me.WindowState = FormWindowState.Minimized Then Exit Sub
        _clsGraficoPagina.subPintadoActualiza(clsError)

    End Sub

End Class
