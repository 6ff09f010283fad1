' Pairs a caption label, lEtiqueta, with a date picker, dtpFecha, side by side in one control,
' using the same layout rules as cntEtiqueta. Changes to the container's size, colours, font and
' enabled state, as well as resizes of the label, rerun subFijaDimensiones. evtValueChanged
' forwards the picker's value changes to the host.
Imports System.ComponentModel

Public Class cntFecha
    ''' <summary>
    ''' Same arithmetic as in cntEtiqueta: height is the taller child, and a fixed-width label takes
    ''' the width the picker leaves. An auto-sized label keeps its width while the picker fills the
    ''' rest, and the shorter child is centred vertically, rounding half to even.
    ''' </summary>
    Private Sub subFijaDimensiones()
        Dim iAltoNew As Integer

        If lEtiqueta.Height > dtpFecha.Height Then
            iAltoNew = lEtiqueta.Height
        Else
            iAltoNew = dtpFecha.Height
        End If

        If lEtiqueta.AutoSize = False Then
            lEtiqueta.Width = Me.Width - dtpFecha.Width
        End If

        dtpFecha.Width = Me.Width - lEtiqueta.Width
        dtpFecha.Location = New Point(lEtiqueta.Width, (iAltoNew - dtpFecha.Height) / 2)

        If iAltoNew > lEtiqueta.Height Then
            lEtiqueta.Location = New Point(0, (iAltoNew - lEtiqueta.Height) / 2)
        Else
            lEtiqueta.Location = New Point(0, 0)
        End If

        Me.Width = lEtiqueta.Width + dtpFecha.Width
        Me.Height = iAltoNew
    End Sub

    Private Sub cntFecha_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        lEtiqueta.BackColor = Me.BackColor
        subFijaDimensiones()
    End Sub

    Private Sub cntFecha_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ' Only the label takes the container font; the picker's calendar font comes from
        ' proFechaTipoLetra.
        lEtiqueta.Font = Me.Font
        subFijaDimensiones()
    End Sub

    Private Sub cntFecha_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        lEtiqueta.Enabled = Me.Enabled
        ' Overrides the picker's enabled state, since no separate property for it exists here.
        dtpFecha.Enabled = Me.Enabled
        subFijaDimensiones()
    End Sub

    Private Sub cntFecha_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        lEtiqueta.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub

    Private Sub cntFecha_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        subFijaDimensiones()
    End Sub

    Private Sub lEtiqueta_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        subFijaDimensiones()
    End Sub

    ''' <summary>
    ''' Raised with dtpFecha as sender each time the picker's value changes, including changes made
    ''' through proFecha.
    ''' </summary>
    Public Event evtValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub dtpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.ValueChanged
        RaiseEvent evtValueChanged(sender, e)
    End Sub

    <Category("General"), _
    Description("Se auto dimensiona la etiqueta"), _
    ToolboxItem(True)> _
    Property proAutoSize() As Boolean
        Get
            ' Turns off the container's AutoSize on both get and set, so sizing stays with
            ' subFijaDimensiones.
            Me.AutoSize = False
            Return lEtiqueta.AutoSize
        End Get
        Set(ByVal value As Boolean)
            Me.AutoSize = False
            lEtiqueta.AutoSize = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija el texto de la etiqueta"), _
        Category("Etiqueta")> _
    Property proEtiquetaTexto() As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal value As String)
            lEtiqueta.Text = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija la fecha de la caja"), _
        Category("Fecha")> _
    Property proFecha() As Date
        Get
            Return dtpFecha.Value
        End Get
        Set(ByVal value As Date)
            ' DateTimePicker rejects dates outside its MinDate to MaxDate range with an
            ' ArgumentOutOfRangeException, which reaches the caller.
            dtpFecha.Value = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Formato"), _
        Category("Fecha")> _
    Property proFechaFormato() As System.Windows.Forms.DateTimePickerFormat
        Get
            Return dtpFecha.Format
        End Get
        Set(ByVal value As System.Windows.Forms.DateTimePickerFormat)
            ' The Custom format relies on the picker's CustomFormat string, which no property here
            ' exposes.
            dtpFecha.Format = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Tipo letra"), _
        Category("Fecha")> _
    Property proFechaTipoLetra() As System.Drawing.Font
        Get
            ' CalendarFont affects only the drop-down calendar; the text in the picker box follows
            ' dtpFecha.Font instead.
            Return dtpFecha.CalendarFont()
        End Get
        Set(ByVal value As System.Drawing.Font)
            dtpFecha.CalendarFont = value
        End Set
    End Property

End Class
