''' <summary>
''' Dialog that edits the caller's page settings in place and returns the chart count through
''' proNumeroGraficoPagina. The count changes only when Aceptar is pressed. Printer and paper
''' changes are made on the page settings object as soon as each dialog returns OK, so Cancelar does
''' not undo them.
''' </summary>
Public Class frmPropiedadesImpresionPagina
	Inherits System.Windows.Forms.Form
	#Region "'Declaraciones EnTRADA - SALIDA Propiedades'"
	'Tipo de papel
	Private _psImprimePropiedadesPagina As Printing.PageSettings
	'Número de gráficos en la página
	Private _shtNumeroGraficosPagina As Short
	#End Region
	
	#Region "'Declaraciones'"
	'Versión del componente
	Private Const CONST_VERSION_COMPONENTE As String = "1.0"
	'Descriptor del formulario
	Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProImp"
	#End Region
	
	#Region "'Creación'"
	''' <summary>
	''' The page settings must not be Nothing, because their paper and printer names are read at
	''' once. The chart count must be 0 to 4: 0 leaves the list with no selection, and any other
	''' value throws when the list index is set.
	''' </summary>
	Public Sub New(ByRef objPropiedadesPaginaImpresa As System.Drawing.Printing.PageSettings, ByVal shtNumeroGraficosPagina As Short)
		MyBase.New()
		
		'NOTA: la declaración de procedimientos de usuario para realizar tareas en una
		' fase de creación, a situar enTRE la llamada
		' a 'InitializeComponent()' y la llamada a 'subInvocacionDespuesConstructor(objPropiedadesPaginaImpresa, shtNumeroGraficosPagina)'.
		' Véase la documentación de Visual Basic para obtener más detalles.
		'
		
		InitializeComponent()
		' This must follow InitializeComponent, because it writes to the list and labels that
		' InitializeComponent creates.
		subInvocacionDespuesConstructor(objPropiedadesPaginaImpresa, shtNumeroGraficosPagina)
	End Sub
	#End Region
	
	'*********************************************************************
	'Procedimiento         : subInvocacionDespuesConstructor(ByRef  , ByVal  )
	'Versión               : V0011
	'Fecha                 : 25/08/2005
	'Descripción           : Configura las propiedades del formulario de selección de
	'                        propiedades de impresión.
	'Proceso               : - Asignación de variables
	'                        - Carga y configuración de combos
	'Variables             : variables métodos, propiedades y/o funciones
	'                        psPropiedadesPaginaImpresa :  Propiedades de impresión
	'                        shtNumeroGraficosPagina :     Número de gráficos por página
	'Interface             : I
	'VersionAnterior       : V0010
	'*********************************************************************
	Private Sub subInvocacionDespuesConstructor(ByRef psPropiedadesPaginaImpresa As Printing.PageSettings, ByVal shtNumeroGraficosPagina As Short)
		' This keeps a reference to the caller's object, not a copy. The ByRef only reaches this
		' field, and replacing the field later does not change the caller's variable.
		_psImprimePropiedadesPagina = psPropiedadesPaginaImpresa
		' This stored count, not the list, is what reopening either dialog shows again. A choice
		' made in the list but not yet accepted goes back to the stored value after each printer
		' or paper change.
		_shtNumeroGraficosPagina = shtNumeroGraficosPagina
		
		'Carga los valores de los combos
		subCargaValoresCombos()
		'Ajusta los valores por defecto
		subAjustaValoresDefecto()
	End Sub
	
	
	'*********************************************************************
	'Procedimiento         : subCargaValoresCombos()
	'Versión               : V0012
	'Fecha                 : 25/08/2005
	'Descripción           : Carga los valores para los combos del formulario.
	'Proceso               : - Carga número de gráficos por página
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0011
	'*********************************************************************
	Private Sub subCargaValoresCombos()
		Dim intContaGraficos As Integer
		
		'Carga el número de gráficos por página
		cboGraficosPagina.Items.Clear()
		' Item index i shows i + 1. For example, index 2 is "3" charts. The count is read back as
		' SelectedIndex + 1, so the list must stay in this order and start at 1.
		For intContaGraficos = 0 To 3
			cboGraficosPagina.Items.Add((intContaGraficos + 1).ToString)
		Next 
	End Sub
	
	'*********************************************************************
	'Procedimiento         : subAjustaValoresDefecto()
	'Versión               : V0010
	'Fecha                 : 27/06/2005
	'Descripción           : Ajusta los valores por defecto al formulario.
	'Proceso               : - Muestra el tipo de papel
	'                        - Muestra el número de gráficos por página
	'                        - Muestra la impresora actual
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0009
	'*********************************************************************
	Private Sub subAjustaValoresDefecto()
		
		'Muestra el tipo de papel
		lblTipoPapel.Text = _psImprimePropiedadesPagina.PaperSize.PaperName
		'Número de gráficos por página
		cboGraficosPagina.SelectedIndex = _shtNumeroGraficosPagina - 1
		'La impresora actual
		lblImpresora.Text = _psImprimePropiedadesPagina.PrinterSettings.PrinterName
	End Sub
	
#Region "'Calculo de propiedades'"
	
	'*********************************************************************
	'Evento                : cmdCambiaImpresora_Click(ByVal  , ByVal  )
	'Versión               : V0027
	'Fecha                 : 27/08/2004
	'Descripción           : Permite seleccionar la impresora a utilizar.
	'Proceso               : - Chequea las impresoras disponibles
	'                        - Visualiza el cuadro de diálogo standard de selección
	'                          de impresoras.
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0026
	'*********************************************************************
	Private Sub cmdCambiaImpresora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambiaImpresora.Click
		Dim dgSelecionaImpresora As New PrintDialog
		
		' Errors are shown through frmError and not raised, so this form stays open after a
		' failure.
		Try
			
			'Inicializa las propiedades del dialogo
			dgSelecionaImpresora.ShowHelp = False
			dgSelecionaImpresora.ShowNetwork = True
			' Page ranges, print to file and selection are turned off because only the choice of
			' printer is used here.
			dgSelecionaImpresora.AllowSomePages = False
			dgSelecionaImpresora.AllowPrintToFile = False
			dgSelecionaImpresora.AllowSelection = False
			
			'Deja el diálogo con los valores impresora elegida
			dgSelecionaImpresora.PrinterSettings = _psImprimePropiedadesPagina.PrinterSettings
			'Visualiza el cuadro de diálogo
			If dgSelecionaImpresora.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				
				'Recupera los valores elegidos de impresora
				_psImprimePropiedadesPagina.PrinterSettings = dgSelecionaImpresora.PrinterSettings
				'Actualiza los combos
				subCargaValoresCombos()
				'Ajusta los valores por defecto
				subAjustaValoresDefecto()
			End If
			'Elimina el control dialogo de impresora
			dgSelecionaImpresora.Dispose()
		Catch exErrorGeneral As Exception
			'Define el objeto formulario de error que utiliza el proceso de errores
			Dim objFormularioError As New frmError
			
			'Llama al procedimiento de proceso de error enviando el mensaje
			objFormularioError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " cmdCambiaImpresora_Click:", exErrorGeneral)
		End Try
	End Sub
	
	
	'*********************************************************************
	'Evento                : cmdCambiaPapel_Click(ByVal , ByVal )
	'Versión               : V0020
	'Fecha                 : 27/08/2004
	'Descripción           : Alterna los valores del tipo papel.
	'Proceso               : - Visualiza el cuadro de diálogo de configuración de página.
	'                        - Actualiza las propiedades del papel
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0019
	'*********************************************************************
	Private Sub cmdCambiaPapel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambiaPapel.Click
		Try
			'Selector de páginas para el gráfico
			Dim dgCambiaPaginas As New PageSetupDialog
			
			'Cambia los bordes de la página
			_psImprimePropiedadesPagina.Margins = New System.Drawing.Printing.Margins(100, 100, 100, 100)
			' Margins are set to 100 on every click, before the dialog opens, so they stay at 100
			' even if the user cancels. Margins are in hundredths of an inch, so 100 is one inch.
			dgCambiaPaginas.PageSettings = _psImprimePropiedadesPagina
			' The printer can also be changed from this dialog, which is why the printer label is
			' refreshed after OK.
			dgCambiaPaginas.AllowPrinter = True
			
			'Visualiza el cuadro de diálogo
			If dgCambiaPaginas.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				
				'Recupera los datos de página
				_psImprimePropiedadesPagina = dgCambiaPaginas.PageSettings
				
				'Actualiza los combos
				subCargaValoresCombos()
				'Ajusta los valores por defecto
				subAjustaValoresDefecto()
			End If
			'Libera el objeto
			dgCambiaPaginas.Dispose()
		Catch exErrorGeneral As Exception
			'Define el objeto formulario de error que utiliza el proceso de errores
			Dim objFormularioError As New frmError
			
			'Llama al procedimiento de proceso de error enviando el mensaje
			objFormularioError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " cmdCambiaPapel_Click:", exErrorGeneral)
		End Try
		
	End Sub
	
	'*********************************************************************
	'Evento                : cmdAceptar_Click(ByVal  , ByVal  )
	'Versión               : V0018
	'Fecha                 : 18/06/2005
	'Descripción           : Permite actualizar los valores calculados por el diálogo de
	'                        impresión.
	'Proceso               : - Numero de gráficos por página
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0017
	'*********************************************************************
	Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
		
		'Número de gráficos por página
		_shtNumeroGraficosPagina = cboGraficosPagina.SelectedIndex + 1
	End Sub
	
#End Region
	
#Region "'Propiedades Dialogo'"
	
	'*********************************************************************
	'Propiedad             : proNumeroGraficoPagina
	'Versión               : V0018
	'Fecha                 : 18/06/2005
	'Descripción           : Devuelve el número de gráficos en la página.
	'Parámetros de uso     :
	'Retorno               : Short, retorna el número de gráficos por página
	'Variables             : variables métodos, propiedades y/o funciones
	'Interface             : I
	'VersionAnterior       : V0017
	'*********************************************************************
	Public ReadOnly Property proNumeroGraficoPagina() As Short
		Get
			'Recupera el número de gráficos de la página
			proNumeroGraficoPagina = _shtNumeroGraficosPagina
		End Get
	End Property
#End Region
	
End Class
