' Edits one signer group of the cycle passed to the constructor. Load builds a new group for that
' cycle when none is given, fills the workflow-step lookup from the cycle's steps, and copies the
' group into the editors. OK copies the editors back and saves. The cycle id comes from the
' constructor, not from the group, and is written back on each save. Step and filter ids change
' only when their editor holds a number, so an empty editor keeps the group's previous value.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a signer group of a signing cycle. A hierarchical cycle orders its groups
''' (LayoutControlItem4); a workflow cycle ties each group to a step (LayoutControlItem5). Saved on OK.
''' </summary>
Public Class xEBD290010

    ''' <summary>
    ''' Fixed at construction; a group opened here is saved under this cycle whatever CicloId it
    ''' carried.
    ''' </summary>
    Private ReadOnly m_CicloId As Integer
    Public Property TipoCiclo As Integer
    Public Property GruposFirmantesInfo As CLS_GruposFirmantesInfo

    Public Sub New(ByVal CicloId As Integer)
        InitializeComponent()
        m_CicloId = CicloId
    End Sub

    Private Sub xEBD290010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new group starts already tied to the cycle.
        If GruposFirmantesInfo Is Nothing Then GruposFirmantesInfo = New CLS_GruposFirmantesInfo With {.CicloId = m_CicloId}
        Try
            ' Steps load before the editors are filled, so setting the lookup's EditValue below
            ' can find the matching step.
            Dim steps As DataTable = (New CLS_PasosFlujoDeTrabajoBAL).GetSimpleHelpTable(m_CicloId)
            PasoFlujoTrabajoLookUpEdit.Properties.DataSource = steps
            ' The value column is fixed by name, and the display column is the table's second
            ' column. A table with fewer than two columns leaves the lookup's members unset here.
            If steps IsNot Nothing AndAlso steps.Columns.Count > 1 Then
                PasoFlujoTrabajoLookUpEdit.Properties.ValueMember = "OrdenDelPaso"
                PasoFlujoTrabajoLookUpEdit.Properties.DisplayMember = steps.Columns(1).ColumnName
            End If
        Catch ex As Exception
            ' A failed step load is reported, but the editors are still filled.
            MessageBox.Show(String.Format("xEBD290010_Load: {0}", ex.Message))
        End Try
        With GruposFirmantesInfo
            ClaveTextEdit.Text = .Clave
            NombreTextEdit.Text = .Nombre
            DescripcionTextEdit.Text = .Descripcion
            OrdenJerarquicoSpinEdit.EditValue = .OrdenJerarquico
            PasoFlujoTrabajoLookUpEdit.EditValue = .PasoFlujoTrabajo
            ' The filter id travels in Tag. The text shows the id itself, or nothing when it is 0
            ' or less.
            FiltroButtonEdit.Tag = .FiltroId
            FiltroButtonEdit.Text = If(.FiltroId > 0, .FiltroId.ToString, "")
            DirDigitalizadorTextEdit.Text = .DirDigitalizador
            ActivarFirmaCheckEdit.Checked = .ActivarFirma
            ActivarCancelarCheckEdit.Checked = .ActivarCancelar
            ActivarDescartarCheckEdit.Checked = .ActivarDescartar
            ActivarAnticiparCheckEdit.Checked = .ActivarAnticipar
            ActivarSustitucionCheckEdit.Checked = .ActivarSustitucion
        End With
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            With GruposFirmantesInfo
                .CicloId = m_CicloId
                .Clave = ClaveTextEdit.Text.Trim
                .Nombre = NombreTextEdit.Text.Trim
                .Descripcion = DescripcionTextEdit.Text.Trim
                ' Val turns non-numeric text into 0, and CInt then rounds the double, e.g. 2.6
                ' becomes 3.
                .OrdenJerarquico = CInt(Val(OrdenJerarquicoSpinEdit.EditValue))
                ' Only a numeric lookup value replaces the step; with nothing chosen, the group
                ' keeps its previous step.
                If PasoFlujoTrabajoLookUpEdit.EditValue IsNot Nothing AndAlso IsNumeric(PasoFlujoTrabajoLookUpEdit.EditValue) Then .PasoFlujoTrabajo = CInt(PasoFlujoTrabajoLookUpEdit.EditValue)
                If FiltroButtonEdit.Tag IsNot Nothing AndAlso IsNumeric(FiltroButtonEdit.Tag) Then .FiltroId = CInt(FiltroButtonEdit.Tag)
                .DirDigitalizador = DirDigitalizadorTextEdit.Text.Trim
                .ActivarFirma = ActivarFirmaCheckEdit.Checked
                .ActivarCancelar = ActivarCancelarCheckEdit.Checked
                .ActivarDescartar = ActivarDescartarCheckEdit.Checked
                .ActivarAnticipar = ActivarAnticiparCheckEdit.Checked
                .ActivarSustitucion = ActivarSustitucionCheckEdit.Checked
            End With
            ' Only a positive save result closes the dialog with OK.
            If (New CLS_GruposFirmantesBAL).Save(GruposFirmantesInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD290010.Save: {0}", ex.Message))
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
