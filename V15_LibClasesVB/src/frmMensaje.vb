''' <summary>
''' Builds a modal message box whose title, body text and set of buttons are fixed at construction
''' from an enuTiposMensajes value. The constructor gives each button it uses both a caption and a
''' DialogResult, so showing the form modally returns the user's choice without any click handlers.
''' Only the description font can be changed afterwards, through proMensajeTipoLetra.
''' </summary>
Public Class frmMensaje
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------
    ' COMENTARIOS DEL FORMULARIO
    '-----------------------------------------------------------------
    ' Descripcion:  formulario de tipos de mensajes
    ' Dependencias: No
    '-----------------------------------------------------------------

    '-----------------------------------------------------------------
    ' VARIABLES / CONSTANTES INTERNAS
    '-----------------------------------------------------------------
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmMen"

#Region "NewMethods"

    '-----------------------------------------------------------------
    ' Method:       NEW
    ' Argumentos:   strTitulo                       ->  Titulo del mensaje
    '               strDescripcion                  ->  Descripcion Mensaje
    '               enuTipo                         ->  tipo de mensaje
    ' Devuelve:     ---
    '-----------------------------------------------------------------
    Public Sub New(ByVal strTitulo As String, ByVal strDescripcion As String, ByVal enuTipo As enuTiposMensajes)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        lblTitulo.Text = strTitulo
        txtDescripcion.Text = strDescripcion
        ' cmdBoton1 always gets the closing or declining button (OK when alone, otherwise Cancel
        ' or No), and extra choices go to cmdBoton2 and cmdBoton3. Buttons not named in a case
        ' keep whatever visibility the designer gave them. A value that matches no case, such as
        ' 2, sets no button.
        Select Case enuTipo
            Case frmMensaje.enuTiposMensajes.gAceptar
                ' Setting DialogResult on a button makes a click close a modally shown form and
                ' return that value, here OK.
                Me.cmdBoton1.DialogResult = Windows.Forms.DialogResult.OK
                ' The ampersand makes the next letter an Alt access key, so Alt+A presses this
                ' button.
                Me.cmdBoton1.Text = "&Aceptar"
                Me.cmdBoton1.Visible = True
            Case frmMensaje.enuTiposMensajes.gAceptarCancelar
                Me.cmdBoton2.DialogResult = Windows.Forms.DialogResult.OK
                Me.cmdBoton2.Text = "&Aceptar"
                Me.cmdBoton2.Visible = True

                Me.cmdBoton1.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.cmdBoton1.Text = "&Cancelar"
                Me.cmdBoton1.Visible = True
            Case frmMensaje.enuTiposMensajes.gSiNo
                Me.cmdBoton2.DialogResult = Windows.Forms.DialogResult.Yes
                Me.cmdBoton2.Text = "&Si"
                Me.cmdBoton2.Visible = True

                Me.cmdBoton1.DialogResult = Windows.Forms.DialogResult.No
                Me.cmdBoton1.Text = "&No"
                Me.cmdBoton1.Visible = True
            ' With three choices, Si moves to cmdBoton3 and No to cmdBoton2, which keeps Cancel on
            ' cmdBoton1.
            Case frmMensaje.enuTiposMensajes.gSiNoCancelar
                Me.cmdBoton3.DialogResult = Windows.Forms.DialogResult.Yes
                Me.cmdBoton3.Text = "&Si"
                Me.cmdBoton3.Visible = True
                Me.cmdBoton2.DialogResult = Windows.Forms.DialogResult.No
                Me.cmdBoton2.Text = "&No"
                Me.cmdBoton2.Visible = True
                Me.cmdBoton1.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.cmdBoton1.Text = "&Cancelar"
                Me.cmdBoton1.Visible = True
        End Select
    End Sub

#End Region

#Region "Properties"

    '-----------------------------------------------------------------
    ' Property:     proMensajeTipoLetra             ->  Tipo de letra de la descripcion del mensaje              
    ' Lectura:      Devuelve el tipo de letra del mensaje
    ' Escritura:    Establece el tipo de letra del mensaje
    ' Valor:        Font
    ' Dependencias: ---
    ' Observaciones:---
    '-----------------------------------------------------------------
    Public Property proMensajeTipoLetra() As System.Drawing.Font
        Get
            ' Only the description box font is read or replaced here, and the title label keeps
            ' its own font.
            Return txtDescripcion.Font
        End Get
        Set(ByVal MyNewValue As System.Drawing.Font)
            txtDescripcion.Font = MyNewValue
        End Set
    End Property

#End Region

#Region "Enumeraciones para el tipo de pantalla de mensaje"

    ''' <summary>
    ''' The values jump from 1 to 3, so 2 names no message type.
    ''' </summary>
    Public Enum enuTiposMensajes
        gAceptar = 0
        gAceptarCancelar = 1
        gSiNo = 3
        gSiNoCancelar = 4
    End Enum
#End Region
End Class
