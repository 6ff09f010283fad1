Imports System.IO
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Imports H = Hamster.Tests.HamsterTests

''' <summary>
''' Una adquisición con la placa serie de sustitución (stubs/placaserie.sh en COM7 de la carpeta de
''' trabajo; Mono necesita LD_PRELOAD=stubs/bin/libptyioctl.so, como en tests/run.sh): eventos cada
''' 2 s desde el siguiente minuto entero, parada desde el menú cuando los cuatro gráficos tienen
''' puntos. Guarda los puntos dibujados y la grabación para las pruebas.
''' </summary>
Public Class AdquisicionSerie
    Implements IDisposable

    Public ReadOnly Puntos As New Dictionary(Of String, List(Of KeyValuePair(Of Date, Single)))
    Public ReadOnly strGrabacion As String
    Private ReadOnly _strPlaca As String
    Private WithEvents _tmrPara As Timer
    Private _frm As frmPrincipal
    Private _blnParada As Boolean

    Public Sub New()
        Dim strRaiz As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(strRaiz, "stubs", "placaserie.sh"))
            strRaiz = Path.GetDirectoryName(strRaiz.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Diagnostics.Process.Start("bash", """" & Path.Combine(strRaiz, "stubs", "placaserie.sh") & """ """ & Environment.CurrentDirectory & """ 7").WaitForExit()
        _strPlaca = File.ReadAllText("COM7.pid").Trim()

        _frm = H.frmArranca(True)
        Try
            Dim clsSerie As clsDispositivoSerie = DirectCast(H.objMiembro(H.objMiembro(_frm, "_clsAdquisicion"), "proDispositivoSerie"), clsDispositivoSerie)
            clsSerie.proPuerto = 7
            ' lee contadores y señales, los visualiza y los graba cada 2 s
            clsSerie.proDemaEventos = "00;LC;002;1;00:00~01;LS;002;1;00:01~02;VC;002;1;01:00~03;VS;002;1;01:01~04;G;002;1;02:00"
            H.subPulsa(_frm, "mnuAdqDispositivoSerie")
            _tmrPara = New Timer With {.Interval = 500}
            _tmrPara.Start()
            H.subPulsa(_frm, "mnuAdqInicia")
            Dim dtmLimite As Date = Now.AddSeconds(150)
            Do Until _blnParada OrElse Now > dtmLimite
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            _tmrPara.Stop()
            For Each strPagina As String In {"Contadores", "Senales"}
                For intJaula As Integer = 0 To 1
                    For shtTrazo As Short = 0 To 2
                        Puntos(strPagina & intJaula & shtTrazo) = lstPuntos(H.clsGraficos(_frm, strPagina)(intJaula), shtTrazo)
                    Next
                Next
            Next
            strGrabacion = Path.Combine(H.strDirectorioDatos(), "GrabacionesBuffer", CStr(H.objMiembro(_frm, "_strAdquisicionDemandaNombreFicheroGrabacionActual")) & ".BUF")
        Finally
            _frm.Dispose()
        End Try
    End Sub

    ' para la adquisición (menú Para) cuando los cuatro gráficos tienen dos puntos
    Private Sub _tmrPara_Tick(sender As Object, e As EventArgs) Handles _tmrPara.Tick
        If _blnParada OrElse H.clsGraficos(_frm, "Contadores").Concat(H.clsGraficos(_frm, "Senales")).Any(Function(g) g.proTrazoMuestras(2) < 2) Then Exit Sub
        _blnParada = True
        H.subPulsa(_frm, "mnuAdqPara")
    End Sub

    Public Shared Function lstPuntos(ByVal clsG As clsGrafico, ByVal shtTrazo As Short) As List(Of KeyValuePair(Of Date, Single))
        Dim lst As New List(Of KeyValuePair(Of Date, Single))
        Dim dtmX As Date, sngY As Single
        For intMuestra As Integer = 0 To clsG.proTrazoMuestras(shtTrazo) - 1
            clsG.subTrazoLeeMuestra(New clsError, shtTrazo, intMuestra, dtmX, sngY)
            lst.Add(New KeyValuePair(Of Date, Single)(dtmX, sngY))
        Next
        Return lst
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Diagnostics.Process.Start("kill", _strPlaca).WaitForExit()
    End Sub

    ''' <summary>Fecha al segundo, como la escribe la grabación</summary>
    Public Shared Function strSegundo(ByVal dtm As Date) As String
        Return dtm.ToString("dd/MM/yyyy HH:mm:ss")
    End Function

End Class

Public Class AdquisicionTests
    Implements IClassFixture(Of AdquisicionSerie)

    Private ReadOnly _clsAdq As AdquisicionSerie

    Public Sub New(ByVal clsAdq As AdquisicionSerie)
        _clsAdq = clsAdq
    End Sub

    <Fact>
    Public Sub AdquisicionSerieDibujaEnAmbasJaulasYGrabaLosValoresDeLaPlaca()
        Assert.All(_clsAdq.Puntos.Values, Sub(lst) Assert.True(lst.Count >= 2))
        Dim strDatos() As String = File.ReadAllLines(Path.ChangeExtension(_clsAdq.strGrabacion, ".DAT"))
        Dim strLineas() As String = strDatos.Where(Function(l) Not l.StartsWith("[")).ToArray()
        Assert.Equal(_clsAdq.Puntos("Contadores00").Count, strLineas.Length)
        Dim strLinea0() As String = strLineas(0).Split(";"c)
        Assert.Equal(strLinea0(0), AdquisicionSerie.strSegundo(_clsAdq.Puntos("Contadores00")(0).Key))
        Assert.Equal(CDbl(strLinea0(7)), CDbl(_clsAdq.Puntos("Contadores00")(0).Value))
        Assert.Equal(CDbl(strLinea0(6)), CDbl(_clsAdq.Puntos("Senales12")(0).Value), 3)
    End Sub

    <Fact>
    Public Sub ParaTerminaElBucleYCierraLaGrabacion()
        Assert.Equal("[/Datos]", File.ReadAllLines(Path.ChangeExtension(_clsAdq.strGrabacion, ".DAT")).Last())
        Assert.Contains("[Datos Finales]", File.ReadAllLines(_clsAdq.strGrabacion))
    End Sub

    <Fact>
    Public Sub ReproducirLaGrabacionDibujaLosMismosPuntosYDelanteAvanzaUnDia()
        Dim frm As frmPrincipal = H.frmArranca(False)
        Try
            ' copia de la grabación con una muestra más a las 00:00 del final del marco de 5 días
            strReproduceCopia(frm, "_0000", False)
            For Each strPagina As String In {"Contadores", "Senales"}
                For intJaula As Integer = 0 To 1
                    For shtTrazo As Short = 0 To 2
                        Dim lstGrabado = _clsAdq.Puntos(strPagina & intJaula & shtTrazo)
                        Dim lstReproducido = AdquisicionSerie.lstPuntos(H.clsGraficos(frm, strPagina)(intJaula), shtTrazo)
                        Assert.Equal(lstGrabado.Select(Function(p) AdquisicionSerie.strSegundo(p.Key)), lstReproducido.Select(Function(p) AdquisicionSerie.strSegundo(p.Key)))
                        Assert.Equal(lstGrabado.Select(Function(p) Math.Round(p.Value, 3)), lstReproducido.Select(Function(p) Math.Round(p.Value, 3)))
                    Next
                Next
            Next
            Dim clsContadores As clsGrafico = H.clsGraficos(frm, "Contadores")(0)
            Dim dtmInicio As Date = clsContadores.proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX, 0)
            H.subPulsa(frm, "cmdtbNavDelante")
            Assert.Equal(dtmInicio.AddDays(1), clsContadores.proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX, 0))
            ' en el marco siguiente sólo está la muestra de las 00:00
            Assert.Equal(1, CInt(clsContadores.proTrazoMuestras(0)))
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UnErrorAlIniciarOAlAvanzarParaLaReproduccionYSueltaElDAT()
        Dim frm As frmPrincipal = H.frmArranca(False)
        ' Modificar Datos reescribe el .DAT abriéndolo así (clsRecorreBuffer.subFijoEscribeRegistro)
        Dim subAbreParaEscribir = Sub(strCopia As String)
                                      Using New FileStream(strCopia & ".DAT", FileMode.Open, FileAccess.ReadWrite, FileShare.Read)
                                      End Using
                                  End Sub
        Try
            ' una línea dañada tras la primera muestra: Inicia, al cargar el primer marco, vuelve con error
            subAbreParaEscribir(strReproduceCopia(frm, "_error_inicio", True, "x"))
            ' tras la muestra de las 00:00, una línea dañada que el paso Delante lee: la reproducción para con error
            Dim strCopia As String = strReproduceCopia(frm, "_error", False, "x")
            H.subPulsa(frm, "cmdtbNavDelante")
            subAbreParaEscribir(strCopia)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reproduce una copia de la grabación con una muestra más a las 00:00 del final del marco de
    ''' 5 días y las líneas dadas, tras la primera muestra (blnTrasLaPrimera) o tras la de las 00:00;
    ''' devuelve la copia sin extensión
    ''' </summary>
    Private Function strReproduceCopia(ByVal frm As frmPrincipal, ByVal strSufijo As String, ByVal blnTrasLaPrimera As Boolean, ParamArray strLineas() As String) As String
        Dim strCopia As String = Path.ChangeExtension(_clsAdq.strGrabacion, Nothing) & strSufijo
        File.Copy(_clsAdq.strGrabacion, strCopia & ".BUF", True)
        Dim lstDatos As List(Of String) = File.ReadAllLines(Path.ChangeExtension(_clsAdq.strGrabacion, ".DAT")).ToList()
        Dim strUltima As String = lstDatos(lstDatos.Count - 2)
        lstDatos.Insert(lstDatos.Count - 1, AdquisicionSerie.strSegundo(_clsAdq.Puntos("Senales00")(0).Key.Date.AddDays(5)) & strUltima.Substring(strUltima.IndexOf(";"c)))
        lstDatos.InsertRange(If(blnTrasLaPrimera, 2, lstDatos.Count - 1), strLineas)
        File.WriteAllText(strCopia & ".DAT", String.Join(vbCrLf, lstDatos) & vbCrLf)
        Dim clsGrabacion As clsDispositivoGrabacion = DirectCast(H.objMiembro(H.objMiembro(frm, "_clsAdquisicion"), "proDispositivoGrabacion"), clsDispositivoGrabacion)
        ' la ruta como la da la ventana de grabaciones: ubicación \ nombre
        clsGrabacion.proFicheroDatos = gstrDirectorioDatos & "\GrabacionesBuffer\" & Path.GetFileName(strCopia) & ".BUF"
        H.subPulsa(frm, "mnuAdqDispositivoGrabacion")
        H.subPulsa(frm, "mnuAdqInicia")
        Return strCopia
    End Function

End Class
