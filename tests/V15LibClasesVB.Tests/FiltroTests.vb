Imports V15_LibClasesVB

' Grupo de filtros de señal a 1000 muestras por segundo, muestra a muestra
Public Class FiltroTests

    ' Amplitud de salida del grupo para un seno de dblHz tras dblSegundos de régimen transitorio
    Private Shared Function dblAmplitud(clsGrupo As clsGrupoFiltroSenal, dblHz As Double, dblSegundos As Double) As Double
        Dim dblMaximo As Double
        clsGrupo.subInicia()
        For intMuestra As Integer = 0 To CInt((dblSegundos + 1) * 1000)
            Dim dblY = clsGrupo.dblNuevoValor(Math.Sin(2 * Math.PI * dblHz * intMuestra / 1000))
            If intMuestra > dblSegundos * 1000 Then dblMaximo = Math.Max(dblMaximo, Math.Abs(dblY))
        Next
        Return dblMaximo
    End Function

    <Fact>
    Public Sub RechazoBanda50Hz_AtenuaLaRedYDejaPasar5Hz()
        Dim clsGrupo As New clsGrupoFiltroSenal(clsFiltroSenal.enuModo.gActivo, enuEscalaTemporal.gSegundos, 1000, "")
        clsGrupo.subNuevoFiltro(clsFiltroSenal.enuFiltros.gRechazoBanda50Hz)
        Assert.True(dblAmplitud(clsGrupo, 50, 2) < 0.05)
        Assert.True(dblAmplitud(clsGrupo, 5, 2) > 0.95)
        ' Con el motor inactivo la señal pasa tal cual
        clsGrupo.proMotorModo = clsFiltroSenal.enuModo.gInactivo
        Assert.True(dblAmplitud(clsGrupo, 50, 0) > 0.99)
    End Sub

    <Fact>
    Public Sub PasoBanda_EliminaLaContinua()
        ' Las muestras por unidad llegan al filtro ya creado a través del grupo
        Dim clsGrupo As New clsGrupoFiltroSenal(clsFiltroSenal.enuModo.gActivo, enuEscalaTemporal.gSegundos, 500, "")
        Dim dblY As Double
        clsGrupo.subNuevoFiltro(CType(1, clsFiltroSenal.enuFiltros))
        clsGrupo.proMuestrasMaximas = 1000
        For intMuestra As Integer = 1 To 30000
            dblY = clsGrupo.dblNuevoValor(3.0)
        Next
        Assert.True(Math.Abs(dblY) < 0.01)
        Assert.True(dblAmplitud(clsGrupo, 10, 30) > 0.95)
    End Sub

End Class
