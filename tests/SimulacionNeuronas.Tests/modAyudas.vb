Imports System.IO
Imports System.Reflection
Imports V15_LibClasesVB

''' <summary>
''' Ayudas de las pruebas: arranque como Sub Main (modPrincipal.frmMDIPrincipalInicia) bajo el HOME
''' de las pruebas (bin/simulacion-home, en el runsettings que escribe el proyecto), diálogos modales atendidos por un temporizador del propio hilo y
''' acceso a los miembros Friend/privados de los formularios.
''' </summary>
Public Module modAyudas

    ' Ventanas esperadas: condición y acción
    Private ReadOnly _acciones As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents _tmrDialogos As Timer
    ' Textos de las ventanas de error que aparecieron (se cierran solas)
    Public ReadOnly lstErrores As New List(Of String)

    Public Function strDirectorioDatos() As String
        Assert.Contains("simulacion-home", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Prácticas Datos", "Simulación Neuronas V1.1")
    End Function

    Public Function strFicheroConfiguracion() As String
        Return Path.Combine(strDirectorioDatos(), "V1.1-SimulacionNeuronas.ini")
    End Function

    ' Directorio nuevo para los documentos de una prueba
    Public Function strDirectorioNuevo() As String
        Return Path.Combine(Path.GetTempPath(), "SimNeu_" & Guid.NewGuid().ToString("N").Substring(0, 8))
    End Function

    Public Sub subArrancaDialogos()
        _acciones.Clear()
        lstErrores.Clear()
        ' Un temporizador por prueba: sólo da ticks en el hilo que lo crea
        If _tmrDialogos IsNot Nothing Then _tmrDialogos.Dispose()
        _tmrDialogos = New Timer With {.Interval = 100}
        _tmrDialogos.Start()
    End Sub

    ' La ventana principal tal como la crea el arranque del programa (sin configuración si no se pide)
    Public Function frmArranca(Optional ByVal blnConConfiguracion As Boolean = False) As frmMDIPrincipal
        Dim clsError As New clsError
        If Not blnConConfiguracion Then File.Delete(strFicheroConfiguracion())
        subArrancaDialogos()
        Dim frm As frmMDIPrincipal = modPrincipal.frmMDIPrincipalInicia(clsError)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Cierra la ventana principal sin pasar por la salida (que termina el proceso)
    Public Sub subCierra(ByVal frm As frmMDIPrincipal)
        For Each frmHijo As Form In frm.MdiChildren
            frmHijo.Dispose()
        Next
        frm.Dispose()
        _tmrDialogos.Stop()
        modDeclaracionesPlataforma.gblnSalidaAplicacion = False
    End Sub

    ''' <summary>La próxima ventana visible de tipo T recibe la acción (una vez).</summary>
    Public Sub subAtiende(Of T As Form)(ByVal accion As Action(Of T))
        _acciones.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) accion(DirectCast(f, T))))
    End Sub

    ''' <summary>La próxima ventana visible que cumpla la condición recibe la acción (una vez).</summary>
    Public Sub subAtiendeEn(ByVal condicion As Func(Of Form, Boolean), ByVal accion As Action(Of Form))
        _acciones.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(condicion, accion))
    End Sub

    ''' <summary>El próximo frmMensaje se contesta con el botón del resultado dado.</summary>
    Public Sub subContesta(ByVal enuResultado As DialogResult)
        subAtiende(Of frmMensaje)(Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Visible And b.DialogResult = enuResultado).PerformClick())
    End Sub

    ''' <summary>El diálogo de ficheros dado, cuando se muestre, acepta la ruta dada.</summary>
    Public Sub subAtiendeFichero(ByVal dlg As FileDialog, ByVal strRuta As String)
        Const B As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        _acciones.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                      Function(f) f Is GetType(FileDialog).GetField("form", B).GetValue(dlg),
                      Sub(f)
                          DirectCast(GetType(FileDialog).GetField("fileNameComboBox", B).GetValue(dlg), ComboBox).Text = strRuta
                          DirectCast(GetType(FileDialog).GetField("openSaveButton", B).GetValue(dlg), Button).PerformClick()
                      End Sub))
    End Sub

    Private Sub _tmrDialogos_Tick(sender As Object, e As EventArgs) Handles _tmrDialogos.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not frm.Visible Then Continue For
            If TypeOf frm Is frmError Then
                lstErrores.Add(frm.Controls.OfType(Of TextBox)().First().Text)
                frm.Close()
                Continue For
            End If
            For Each accion In _acciones.ToList()
                If accion.Key(frm) Then
                    ' Fuera del tick: la acción puede abrir otra ventana modal
                    _acciones.Remove(accion)
                    Dim frmAccion As Form = frm
                    frm.BeginInvoke(New Action(Sub() accion.Value.Invoke(frmAccion)))
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Function objMiembro(ByVal obj As Object, ByVal strNombre As String) As Object
        Const F As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim tipo As Type = obj.GetType()
        Do
            Dim p As PropertyInfo = tipo.GetProperty(strNombre, F Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(obj)
            Dim c As FieldInfo = tipo.GetField(strNombre, F Or BindingFlags.DeclaredOnly)
            If c IsNot Nothing Then Return c.GetValue(obj)
            tipo = tipo.BaseType
        Loop
    End Function

    Public Sub subLlama(ByVal obj As Object, ByVal strMetodo As String, ParamArray args() As Object)
        obj.GetType().GetMethod(strMetodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(obj, args)
    End Sub

    ' Pulsa un elemento de menú, de barra o un botón y deja pasar los mensajes
    Public Sub subPulsa(ByVal obj As Object, ByVal strControl As String)
        Dim itm As Object = objMiembro(obj, strControl)
        If TypeOf itm Is ToolStripItem Then DirectCast(itm, ToolStripItem).PerformClick() Else DirectCast(itm, Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Archivo > Nuevo con la plantilla, el nombre y el directorio dados; devuelve el documento.</summary>
    Public Function frmNuevo(ByVal frm As frmMDIPrincipal, ByVal strPlantilla As String, ByVal strNombre As String, ByVal strDirectorio As String) As Form
        subAtiende(Of frmNuevoDocumento)(
            Sub(f)
                DirectCast(objMiembro(f, "lvwListadoPlantillas"), ListView).Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strPlantilla).Selected = True
                DirectCast(objMiembro(f, "txtNombreFichero"), TextBox).Text = strNombre
                DirectCast(objMiembro(f, "cboUbicacion"), ComboBox).Text = strDirectorio
                ' directorio que no existe: se contesta que se cree
                If Not Directory.Exists(strDirectorio) Then subContesta(DialogResult.OK)
                subPulsa(f, "cmdAceptar")
            End Sub)
        subPulsa(frm, "mnuArcNuevo")
        Return frm.MdiChildren.First(Function(h) DirectCast(h, frmHijo).proNombreFichero = strNombre)
    End Function

    ''' <summary>Archivo > Abrir con la ruta dada; devuelve el documento.</summary>
    Public Function frmAbre(ByVal frm As frmMDIPrincipal, ByVal strRuta As String) As Form
        subAtiendeFichero(DirectCast(objMiembro(frm, "dlgAbrirFichero"), FileDialog), strRuta)
        subPulsa(frm, "mnuArcAbrir")
        Return frm.MdiChildren.First(Function(h) DirectCast(h, frmHijo).proNombreFichero = Path.GetFileNameWithoutExtension(strRuta))
    End Function

End Module
