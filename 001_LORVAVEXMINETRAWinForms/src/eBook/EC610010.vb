' Edits a CLS_ComplementaryTemplateControlInfo passed in by the caller. Load copies its caption,
' source type and source id into the controls, and OK writes them back into the same object. The
' id comes from an F4 or double-click help, and the combo's index, compared with
' eControlSourceTypes, chooses which help. Changing the type clears the id, so an id picked for
' one kind of source is not kept for another.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
''' <summary>
''' Properties of a complementary grid on a template: its title and its source (report, book or
''' view, chosen with F4). On OK the configuration takes them; the source id is in txtSourceId.Tag.
''' </summary>
Public Class EC610010

    Private m_ControlConfig As CLS_ComplementaryTemplateControlInfo

    Public Sub New(ByVal ControlConfig As CLS_ComplementaryTemplateControlInfo)
        InitializeComponent()
        m_ControlConfig = ControlConfig
    End Sub

    Private Sub EC610010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Item positions 0 to 3 are converted to and from eControlSourceTypes, so this order must
        ' follow that enum's values.
        cboSourceType.Items.AddRange(New Object() {"Ninguno", "Reporte", "Book", "Vista"})
        ' With no configuration the form shows empty values, and OK changes nothing.
        If m_ControlConfig Is Nothing Then Return
        txtCaption.Text = m_ControlConfig.Caption
        cboSourceType.SelectedIndex = CInt(m_ControlConfig.SourceType)
        ' The id is set only after SelectedIndex, because setting the index raises
        ' SelectedIndexChanged, which clears it.
        If m_ControlConfig.SourceId > 0 Then
            txtSourceId.Tag = m_ControlConfig.SourceId
            txtSourceId.Text = m_ControlConfig.SourceId.ToString
        End If
    End Sub

    Private Sub cboSourceType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSourceType.SelectedIndexChanged
        txtSourceId.Tag = Nothing
        txtSourceId.Text = ""
    End Sub

    Private Sub SourceHelp()
        Select Case cboSourceType.SelectedIndex
            Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Report
                CLS_BasicHelps.ReportHelp(txtSourceId)
            Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Book
                CLS_BasicHelps.BookHelp(txtSourceId)
            Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.View
                CLS_BasicHelps.ViewHelp(txtSourceId)
        End Select
    End Sub

    Private Sub txtSourceId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSourceId.KeyDown
        If e.KeyCode = Keys.F4 Then SourceHelp()
    End Sub

    Private Sub txtSourceId_DoubleClick(sender As Object, e As EventArgs) Handles txtSourceId.DoubleClick
        SourceHelp()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If m_ControlConfig Is Nothing Then Return
        m_ControlConfig.Caption = txtCaption.Text.Trim
        ' Math.Max turns an unselected combo (-1) into 0, the first item.
        m_ControlConfig.SourceType = CType(Math.Max(cboSourceType.SelectedIndex, 0), CLS_ComplementaryTemplateControlInfo.eControlSourceTypes)
        ' Only the Tag set by the help counts, and text typed into txtSourceId is ignored. A
        ' missing or non-numeric Tag stores 0.
        If txtSourceId.Tag IsNot Nothing AndAlso IsNumeric(txtSourceId.Tag) Then
            m_ControlConfig.SourceId = CInt(txtSourceId.Tag)
        Else
            m_ControlConfig.SourceId = 0
        End If
    End Sub

End Class
End Namespace
