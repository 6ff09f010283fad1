Imports System.Reflection
Imports V10_LibControlesVB

' Pruebas de los controles de 003 tal como los usan los diálogos de las demás librerías
Public Class ControlesTests

    ' Invoca un manejador privado del control, como lo haría su evento
    Private Shared Sub subInvoca(objControl As Object, strMetodo As String, ParamArray objArgs() As Object)
        objControl.GetType().GetMethod(strMetodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objControl, objArgs)
    End Sub

    <Fact>
    Public Sub Combo_ElementosConIdEntreCorchetes()
        Dim cmb As New cntCombo
        Assert.Equal("", cmb.strIdSelecionado())
        cmb.subAddItem("3", "Tres")
        cmb.subAddItem("12", "Doce")
        cmb.subIdFija(12)
        Assert.Equal("12", cmb.strIdSelecionado())
        Assert.Equal("Doce", cmb.strTextoSelecionado())
        Assert.Equal("3", cmb.strIdSelecionado(0))
        ' Un id que no existe deja la selección como estaba
        cmb.subIdFija(99)
        Assert.Equal("3", cmb.strIdSelecionado())
        ' Corchetes en la descripción: el id acaba en el primer "]"
        cmb.subAddItem("20", "Cuota [mes]")
        cmb.subIdFija(20)
        Assert.Equal("20", cmb.strIdSelecionado())
    End Sub

    <Fact>
    Public Sub ComboImagen_ElementosConIdEntreCorchetes()
        Dim cmb As New cntComboImagen
        cmb.subAddItem("5", "Cinco")
        cmb.subAddItem("8", "Ocho")
        cmb.subIdFija(8)
        Assert.Equal(1, cmb.SelectedIndex)
        Assert.Equal("8", cmb.strIdSelecionado())
        ' Un índice fuera de la lista se ignora y devuelve el id de la selección anterior
        Assert.Equal("8", cmb.strIdSelecionado(7))
        cmb.subClearItem()
        Assert.Equal("", cmb.strIdSelecionado())
    End Sub

    <Fact>
    Public Sub Texto_EventosYIdDelTexto()
        Dim txt As New cntTexto
        Dim intCambios As Integer
        AddHandler txt.evtTextChanged, Sub(s, e) intCambios += 1
        txt.proCajaTexto = "Cliente [42]"
        Assert.Equal(1, intCambios)
        Assert.Equal("42", txt.strIdSelecionado())
        txt.proCajaTexto = "sin id"
        Assert.Equal("", txt.strIdSelecionado())
    End Sub

    <Fact>
    Public Sub TextoBoton_PasaElCambioDeTextoYElBoton()
        Dim txt As New cntTextoBoton
        Dim intCambios, intAbre As Integer
        AddHandler txt.evtTextChanged, Sub(s, e) intCambios += 1
        AddHandler txt.evtAbreClick, Sub(s, e) intAbre += 1
        txt.proCajaTexto = "Fichero [7]"
        subInvoca(txt, "bAbre_Click", txt, EventArgs.Empty)
        Assert.Equal(1, intCambios)
        Assert.Equal(1, intAbre)
        Assert.Equal("7", txt.strIdSelecionado())
    End Sub

    <Fact>
    Public Sub BarraDesplazamiento_PasoConLimites()
        Dim bar As New cntBarraDesplazamiento
        Dim intPasos As Integer
        AddHandler bar.evtPaso, Sub(o, enu) intPasos += 1
        bar.Minimum = 0
        bar.Maximum = 100
        bar.Paso = 10
        bar.Value = 150
        Assert.Equal(100, bar.Value)
        bar.Value = 95
        ' Botón derecho pulsado: cada tick del temporizador aumenta un paso, sin pasar del máximo
        subInvoca(bar, "bBoton2_MouseDown", bar, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        subInvoca(bar, "tmrPulsaciones_Tick", bar, EventArgs.Empty)
        Assert.Equal(100, bar.Value)
        Assert.Equal(0, intPasos)
        bar.proInterrupciones = True
        subInvoca(bar, "bBoton1_MouseDown", bar, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        subInvoca(bar, "tmrPulsaciones_Tick", bar, EventArgs.Empty)
        Assert.Equal(90, bar.Value)
        Assert.Equal(1, intPasos)
        bar.Value = -5
        Assert.Equal(0, bar.Value)
    End Sub

    <Fact>
    Public Sub BarraProgreso_ValorArrastrandoConElRaton()
        Dim bar As New cntBarraProgreso
        Dim intAvisos As Integer
        AddHandler bar.evtValorModificado, Sub() intAvisos += 1
        bar.Width = 200
        bar.Minimum = 0
        bar.Maximum = 100
        ' Sin botón izquierdo pulsado el movimiento no cambia el valor
        subInvoca(bar, "cntBarraProgreso_MouseMove", bar, New MouseEventArgs(MouseButtons.None, 0, 50, 5, 0))
        Assert.Equal(0, intAvisos)
        subInvoca(bar, "cntBarraProgreso_MouseDown", bar, New MouseEventArgs(MouseButtons.Left, 1, 50, 5, 0))
        subInvoca(bar, "cntBarraProgreso_MouseMove", bar, New MouseEventArgs(MouseButtons.Left, 0, 50, 5, 0))
        Assert.Equal(25, bar.Value)
        subInvoca(bar, "cntBarraProgreso_MouseMove", bar, New MouseEventArgs(MouseButtons.Left, 0, 500, 5, 0))
        Assert.Equal(100, bar.Value)
        Assert.Equal(2, intAvisos)
        ' Con un mínimo distinto de cero el valor se cuenta desde el mínimo
        bar.Maximum = 110
        bar.Minimum = 10
        subInvoca(bar, "cntBarraProgreso_MouseMove", bar, New MouseEventArgs(MouseButtons.Left, 0, 50, 5, 0))
        Assert.Equal(35, bar.Value)
    End Sub

End Class
