' Handles the events of a test form for the USB DRV protocol. Each byte text box forwards its
' changes to subTestaDatoBuffer, a check box recolours the four LCD line boxes, and the menu items
' start, stop or leave the test or show an about box. Each menu handler creates its own clsError
' and calls the matching action. If that action recorded errors, the handler shows them in
' frmError, labelled with the form and handler name, so failures are reported per click instead of
' propagating.
Partial Public Class frmDispositivoUSBDRVTest
    Inherits System.Windows.Forms.Form

#Region "Enumeraciones"
    ''' <summary>
    ''' Two states for the test run: started (0) and stopped (1).
    ''' </summary>
    Private Enum enuTestEstado As Integer
        gIniciado = 0
        gParado = 1
    End Enum
#End Region

#Region "Atributos"
#End Region

#Region "Métodos"
    ''' <summary>
    ''' The sixteen byte boxes, txtByte0 to txtByte15, each have a handler that passes its own box
    ''' to subTestaDatoBuffer. The check therefore runs on every keystroke and on every programmatic
    ''' change of the text.
    ''' </summary>
    Private Sub txtByte0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte0.TextChanged
        Call subTestaDatoBuffer(txtByte0)
    End Sub

    Private Sub txtByte1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte1.TextChanged
        Call subTestaDatoBuffer(txtByte1)
    End Sub

    Private Sub txtByte2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte2.TextChanged
        Call subTestaDatoBuffer(txtByte2)
    End Sub

    Private Sub txtByte3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte3.TextChanged
        Call subTestaDatoBuffer(txtByte3)
    End Sub

    Private Sub txtByte4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte4.TextChanged
        Call subTestaDatoBuffer(txtByte4)
    End Sub

    Private Sub txtByte5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte5.TextChanged
        Call subTestaDatoBuffer(txtByte5)
    End Sub

    Private Sub txtByte6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte6.TextChanged
        Call subTestaDatoBuffer(txtByte6)
    End Sub

    Private Sub txtByte7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte7.TextChanged
        Call subTestaDatoBuffer(txtByte7)
    End Sub

    Private Sub txtByte8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte8.TextChanged
        Call subTestaDatoBuffer(txtByte8)
    End Sub

    Private Sub txtByte9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte9.TextChanged
        Call subTestaDatoBuffer(txtByte9)
    End Sub

    Private Sub txtByte10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte10.TextChanged
        Call subTestaDatoBuffer(txtByte10)
    End Sub

    Private Sub txtByte11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte11.TextChanged
        Call subTestaDatoBuffer(txtByte11)
    End Sub

    Private Sub txtByte12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte12.TextChanged
        Call subTestaDatoBuffer(txtByte12)
    End Sub

    Private Sub txtByte13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte13.TextChanged
        Call subTestaDatoBuffer(txtByte13)
    End Sub

    Private Sub txtByte14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte14.TextChanged
        Call subTestaDatoBuffer(txtByte14)
    End Sub

    Private Sub txtByte15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte15.TextChanged
        Call subTestaDatoBuffer(txtByte15)
    End Sub

    Private Sub chkLedLCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLedLCD.CheckedChanged
        ' While the box is checked, all four LCD line boxes turn yellow; unchecking restores
        ' white, so the colour always follows the check state.
        If chkLedLCD.Checked = True Then
            txtLCDLinea1.BackColor = Drawing.Color.Yellow
            txtLCDLinea2.BackColor = Drawing.Color.Yellow
            txtLCDLinea3.BackColor = Drawing.Color.Yellow
            txtLCDLinea4.BackColor = Drawing.Color.Yellow
        Else
            txtLCDLinea1.BackColor = Drawing.Color.White
            txtLCDLinea2.BackColor = Drawing.Color.White
            txtLCDLinea3.BackColor = Drawing.Color.White
            txtLCDLinea4.BackColor = Drawing.Color.White
        End If
    End Sub

    ''' <summary>
    ''' Leaving goes through subSalir rather than closing the form directly, so any error it records
    ''' can still be shown.
    ''' </summary>
    Private Sub mnuArcSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcSalir.Click
        Dim clsError As New V15_LibClasesVB.clsError

        Call subSalir(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError

            frmError.enuMuestraError("frmDisUSBDRVTest mnuArcSalir_Click", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Starts the test run through subEjecucionInicia, with a fresh error collector for this click.
    ''' </summary>
    Private Sub mnuTestInicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestInicia.Click
        Dim clsError As New V15_LibClasesVB.clsError

        Call subEjecucionInicia(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError

            frmError.enuMuestraError("frmDisUSBDRVTest mnuTestInicia_Click", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Stops the test through subEjecucionPara; its errors are reported the same way as when
    ''' starting.
    ''' </summary>
    Private Sub mnuTestPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestPara.Click
        Dim clsError As New V15_LibClasesVB.clsError

        Call subEjecucionPara(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError

            frmError.enuMuestraError("frmDisUSBDRVTest mnuTestPara_Click", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Builds the about text line by line with a StringWriter, inserting the protocol name through
    ''' the {0} placeholder, and shows it in an information message box.
    ''' </summary>
    Private Sub mnuAyuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click
        Dim clsSW As New System.IO.StringWriter

        clsSW.WriteLine("")
        clsSW.WriteLine("Test Protocolo: {0}", "Protocolo USB DRV V2.0")
        clsSW.WriteLine("")
        clsSW.WriteLine("Autores: Andrés Fuentes Ibarra y Tomás Lorenzo Prieto © 2007")
        clsSW.WriteLine("")

        MsgBox(clsSW.ToString, MsgBoxStyle.Information, "Acerca de...")
    End Sub

#End Region

End Class
