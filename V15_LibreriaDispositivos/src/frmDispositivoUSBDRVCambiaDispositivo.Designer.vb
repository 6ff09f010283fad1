<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivoUSBDRVCambiaDispositivo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cntHardware As V10_LibControlesVB.cntCombo
    Friend WithEvents cntVID As V10_LibControlesVB.cntTexto
    Friend WithEvents cntInstancia As V10_LibControlesVB.cntTexto
    Friend WithEvents cntPID As V10_LibControlesVB.cntTexto

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDispositivoUSBDRVCambiaDispositivo))
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cntHardware = New V10_LibControlesVB.cntCombo
        Me.cntVID = New V10_LibControlesVB.cntTexto
        Me.cntPID = New V10_LibControlesVB.cntTexto
        Me.cntInstancia = New V10_LibControlesVB.cntTexto
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(274, 84)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 74)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(356, 4)
        Me.lblEtiqueta01.TabIndex = 4
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(182, 84)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cntHardware
        '
        Me.cntHardware.BackColor = System.Drawing.SystemColors.Control
        Me.cntHardware.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntHardware.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntHardware.Location = New System.Drawing.Point(176, 38)
        Me.cntHardware.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntHardware.Name = "cntHardware"
        Me.cntHardware.proAutoSize = True
        Me.cntHardware.proBotonActivo = True
        Me.cntHardware.proBotonVisible = False
        Me.cntHardware.proEtiqueta = "Puerto"
        Me.cntHardware.SelectedIndex = -1
        Me.cntHardware.Size = New System.Drawing.Size(186, 27)
        Me.cntHardware.TabIndex = 3
        '
        'cntVID
        '
        Me.cntVID.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntVID.Location = New System.Drawing.Point(12, 6)
        Me.cntVID.Name = "cntVID"
        Me.cntVID.proAutoSize = True
        Me.cntVID.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntVID.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntVID.proCajaTexto = ""
        Me.cntVID.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntVID.proEtiquetaTexto = "VID"
        Me.cntVID.Size = New System.Drawing.Size(136, 27)
        Me.cntVID.TabIndex = 0
        '
        'cntPID
        '
        Me.cntPID.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPID.Location = New System.Drawing.Point(12, 38)
        Me.cntPID.Name = "cntPID"
        Me.cntPID.proAutoSize = True
        Me.cntPID.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntPID.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntPID.proCajaTexto = ""
        Me.cntPID.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPID.proEtiquetaTexto = "PID"
        Me.cntPID.Size = New System.Drawing.Size(136, 27)
        Me.cntPID.TabIndex = 2
        '
        'cntInstancia
        '
        Me.cntInstancia.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntInstancia.Location = New System.Drawing.Point(154, 4)
        Me.cntInstancia.Name = "cntInstancia"
        Me.cntInstancia.proAutoSize = True
        Me.cntInstancia.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntInstancia.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntInstancia.proCajaTexto = ""
        Me.cntInstancia.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntInstancia.proEtiquetaTexto = "Instancia"
        Me.cntInstancia.Size = New System.Drawing.Size(208, 27)
        Me.cntInstancia.TabIndex = 1
        '
        'frmDispositivoUSBDRVCambiaDispositivo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(368, 117)
        Me.Controls.Add(Me.cntInstancia)
        Me.Controls.Add(Me.cntPID)
        Me.Controls.Add(Me.cntVID)
        Me.Controls.Add(Me.cntHardware)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDispositivoUSBDRVCambiaDispositivo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambio de dispositivo USB-DRV"
        Me.ResumeLayout(False)

    End Sub

End Class
