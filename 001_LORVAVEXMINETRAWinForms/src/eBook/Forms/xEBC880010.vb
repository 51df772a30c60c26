Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base

Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Public Class xEBC880010

#Region "Atributos"
    Private m_SubConjuntosIntegradorInfo As CLS_SubConjuntosIntegradorInfo
#End Region 'ENDREGION Atributes

#Region "Propiedades"

    Public Property SubConjuntosIntegradorInfo() As CLS_SubConjuntosIntegradorInfo
        Get
            Return m_SubConjuntosIntegradorInfo
        End Get
        Set(ByVal value As CLS_SubConjuntosIntegradorInfo)
            m_SubConjuntosIntegradorInfo = value
        End Set
    End Property

#End Region 'ENDREGION Propiedades

#Region "Métodos Personalizados"

    ''' <summary>
    ''' Código ejecutado al activar la forma por primera vez. Aquí se asigna el título, se muestra el panel de búsqueda y se cargan los subconjuntos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ECconfig4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' bStart limits this setup to the first activation. Later activations do nothing.
        If bStart Then
            'Configuracion para iniciar la primera vez que carga el formulario.
            bStart = False
            ' bEnableEvents blocks re-entry while work is running. Every handler sets it back in
            ' Finally, so an exception does not leave the buttons disabled.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The designer caption is replaced at runtime by the assembly name.
                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name.ToString
                ' The find panel is opened before loading, so it is already there when the rows
                ' appear.
                Me.ProcessGridView.ShowFindPanel()
                Try
                    '-----------------------
                    'Obtener los datos
                    '-----------------------
                    Call LoadDatasource()
                Catch ex As Exception
                    MessageBox.Show(String.Format("ECconfig4_Activated: {0}", ex.Message))
                Finally
                    Call SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permite dar de alta un nuevo subconjunto y recargar el grid con los datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using oForm = New xEBC890010
                    With oForm
                        ' This is assigned on first activation by LoadDatasource. If it were still
                        ' Nothing, the reset after OK would throw.
                        .SubConjuntosIntegradorInfo = Me.SubConjuntosIntegradorInfo
                        If .ShowDialog = DialogResult.OK Then
                            ' These clear SubconjuntoId and SubconjuntoName on the object that
                            ' LoadDatasource passes to FindBy, so the reload is not narrowed by
                            ' them.
                            Me.SubConjuntosIntegradorInfo.SubconjuntoId = 0
                            Me.SubConjuntosIntegradorInfo.SubconjuntoName = Nothing
                            Call LoadDatasource()
                        End If
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("AddBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permite la edición de los datos del subconjunto seleccionado y recargar el grid con sus datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' A double click on a header or an empty area also arrives here. With no rows or
                ' no focused row, nothing opens.
                If Me.ProcessGridView.RowCount > 0 Then
                    If Me.ProcessGridView.GetFocusedRow IsNot Nothing Then
                        Using oForm = New xEBC890010
                            With oForm
                                ' The dialog gets the focused row object, and the grid is reloaded
                                ' only when the dialog returns OK.
                                .SubConjuntosIntegradorInfo = CType(Me.ProcessGridView.GetFocusedRow, CLS_SubConjuntosIntegradorInfo)
                                If .ShowDialog = DialogResult.OK Then
                                    Call LoadDatasource()
                                End If
                            End With
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permite borrar el subconjunto seleccionado y recarga los datos del grid.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Without a bound data source there is no row to delete.
                If Me.SubConjuntosGridControl.DataSource IsNot Nothing Then
                    If Me.ProcessGridView.GetFocusedRow IsNot Nothing Then
                        If MessageBox.Show("¿Confirma que desea borrar el subconjunto seleccionado?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' TryCast makes a focused row of another type do nothing at all, while
                            ' Edit's CType raises an error that is shown in a message.
                            Dim oSubConjuntos = TryCast(Me.ProcessGridView.GetFocusedRow, CLS_SubConjuntosIntegradorInfo)
                            Dim oBusiness As New CLS_SubConjuntosIntegradorBAL
                            If oSubConjuntos IsNot Nothing Then
                                With oSubConjuntos
                                    ' Deleting is signalled by saving the row with its Id negated;
                                    ' for example, Id 25 is saved as -25. An Id of 0 stays 0 when
                                    ' negated. The grid's row object is changed in place, so if
                                    ' Save throws, the Id is negated back to its original value.
                                    .Id = (.Id * -1)
                                End With
                                Try
                                    Call oBusiness.Save(oSubConjuntos)
                                Catch
                                    oSubConjuntos.Id = (oSubConjuntos.Id * -1)
                                    Throw
                                End Try
                                MessageBox.Show("Proceso borrado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Call LoadDatasource()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permite ver una vista preliminar de la información del grid.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        ' The designer sets this button's Visibility to Never, so this runs only if the button is
        ' made visible.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Call SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")

                Me.SubConjuntosGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exporta la información de la tabla actual a un archivo de Excel.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExportBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportBarButtonItem.ItemClick
        ' The designer sets this button's Visibility to Never, so this runs only if the button is
        ' made visible.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Call SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                Call CLS_Excel.ExportAndOpenExcelFile(Me.SubConjuntosGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Llama al botón de edición para consultar el elemento del grid al dar "doble click" en el mismo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcessGridControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubConjuntosGridControl.DoubleClick
        ' This goes through the Edit handler, so its bEnableEvents guard and row checks also apply
        ' to double clicks.
        Me.EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Determina que muestre el panel rápido de búsqueda.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        Me.ProcessGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Carga los subconjuntos en el grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadDatasource()
        Try
            ' The criteria object is created only once. Later reloads reuse it, including any
            ' values left in it.
            If Me.SubConjuntosIntegradorInfo Is Nothing Then
                Call SetProgramMessage("Obteniendo la información de las conexiones...")
                Me.SubConjuntosIntegradorInfo = New CLS_SubConjuntosIntegradorInfo
            End If

            Dim oProcessBAL As New CLS_SubConjuntosIntegradorBAL
            Me.SubConjuntosGridControl.DataSource = oProcessBAL.FindBy(Me.SubConjuntosIntegradorInfo)
        Catch ex As Exception
            ' Errors are caught and shown here, so the Catch blocks in the callers never see a
            ' failed load, and the grid keeps its previous data.
            MessageBox.Show(String.Format("LoadDatasource{0}", ex.Message))
        End Try
    End Sub

#End Region 'ENDREGION Métodos Personalizados

End Class
End Namespace
