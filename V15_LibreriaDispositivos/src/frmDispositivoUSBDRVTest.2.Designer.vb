Partial Class frmDispositivoUSBDRVTest
    Inherits System.Windows.Forms.Form

    Friend WithEvents gbEntradasDigitales As System.Windows.Forms.GroupBox
    Friend WithEvents chkEntDigCa7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa0 As System.Windows.Forms.CheckBox
    Friend WithEvents pPropiedades As System.Windows.Forms.Panel
    Friend WithEvents pMuestras As System.Windows.Forms.Panel
    Friend WithEvents cntEscalaTemporal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntMuestras As V10_LibControlesVB.cntCombo
    Friend WithEvents pHardware As System.Windows.Forms.Panel
    Friend WithEvents pOperaciones As System.Windows.Forms.Panel
    Friend WithEvents cntComando As V10_LibControlesVB.cntCombo
    Friend WithEvents cntCanalBase As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroCanales As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoMensajeLinea1 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoMensajeLinea2 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTiempoLinea1 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTiempoLinea2 As V10_LibControlesVB.cntCombo
    Friend WithEvents tsbVisualizaPropiedades As System.Windows.Forms.ToolStripButton

End Class
