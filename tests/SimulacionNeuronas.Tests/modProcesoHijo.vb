''' <summary>
''' Proceso hijo de la prueba de la salida: arranca el programa por su Sub Main (con la línea de
''' comandos recibida), escribe los documentos abiertos, activa "Guarda configuración" y sale por
''' Archivo > Salir aceptando la confirmación; la salida termina el proceso (End).
''' </summary>
Public Module modProcesoHijo

    Public Function Main() As Integer
        Dim intPaso As Integer = 0
        Dim tmr As New Timer With {.Interval = 200}

        AddHandler tmr.Tick,
            Sub()
                Dim frm As frmMDIPrincipal = Application.OpenForms.OfType(Of frmMDIPrincipal)().FirstOrDefault()
                If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                Select Case intPaso
                    Case 0
                        intPaso = 1
                        For Each frmHijo As frmHijo In frm.MdiChildren
                            Console.WriteLine("ABIERTO:" & frmHijo.proNombreFichero)
                        Next
                        subPulsa(frm, "mnuArcGuardaConfiguracion")
                        subContesta(DialogResult.OK)
                        frm.BeginInvoke(New Action(Sub() subPulsa(frm, "mnuArcSalir")))
                End Select
            End Sub
        subArrancaDialogos()
        tmr.Start()
        modPrincipal.Main()
        ' Sólo se llega aquí si la salida no terminó el proceso
        Return 3
    End Function

End Module
