Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms

    Public Class xEBD510010

        Public IsEditing As Boolean = False
        Private isNew As Boolean = False
        Dim HelpTable As DataTable

        ''' <summary>
        ''' Capa de negocios para la grabación de datos en la tabla eBook_eLayoutConfig_Info.
        ''' </summary>
        ''' <remarks></remarks>
        Private eLayoutConfig_BAL As InternalBooks.CLS_eLayoutConfig_BAL

        ''' <summary>
        ''' Capa de negocios para la grabación de datos en la tabla eBook_eLayoutBookConfig_Info.
        ''' </summary>
        ''' <remarks></remarks>
        Private eLayoutBookConfig_BAL As InternalBooks.CLS_eLayoutBookConfig_BAL

        ''' <summary>
        ''' This is true while the row being edited was just added. Cancel then removes that row
        ''' instead of keeping it.
        ''' </summary>
        Private beLayoutBookConfigNewRow As Boolean = False

        ''' <summary>
        ''' Entidad de Datos para almacenar la información de la configuracion, tambien es util para generar una nueva
        ''' configuracion basada en otra.
        ''' </summary>
        ''' <remarks></remarks>
        Public Property eLayoutConfig_Info As InternalBooks.CLS_eLayoutConfig_Info

        ''' <summary>
        ''' Entidad para almacenar la información del Book.
        ''' </summary>
        ''' <remarks></remarks>
        Public Property eLayoutBookConfig_Info As InternalBooks.CLS_eLayoutBookConfig_Info

        ''' <summary>
        ''' Lista de entidades eLayuotBookConfig
        ''' </summary>
        ''' <remarks></remarks>
        Private m_eLayoutBookConfig_Info As List(Of InternalBooks.CLS_eLayoutBookConfig_Info)
        Public Property ReportQuestionInfo() As List(Of InternalBooks.CLS_eLayoutBookConfig_Info)
            Get
                ' This exposes the book-configuration list that the grid binds to at load time. It
                ' must be set before Load to show existing rows.
                Return m_eLayoutBookConfig_Info
            End Get
            Set(ByVal value As List(Of InternalBooks.CLS_eLayoutBookConfig_Info))
                m_eLayoutBookConfig_Info = value
            End Set
        End Property

        ''' <summary>
        ''' Inicializa las clases de la capa de negocios requeridas para la grabación y obtención de datos.
        ''' Coloca los eventos de los componentes en el control.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub xEBL360010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' The body runs only while bStart is true. The flag is cleared during loading and
            ' restored in Finally, so a re-entrant Load does nothing until the first one ends.
            If bStart Then
                bStart = False
                ' bEnableEvents stays false for the whole load so that control changes made here
                ' do not fire other handlers in cascade.
                If bEnableEvents Then

                    'Inicio de sección  para controlar que los eventos no generen una cascada
                    bEnableEvents = False
                    SetProgramMessage("Obteniendo información...")

                    'Actualiza el nombre del formulario
                    FormNameBarStaticItem.Caption = Name

                    'Sección
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Try
                        eLayoutConfig_BAL = New InternalBooks.CLS_eLayoutConfig_BAL
                        eLayoutBookConfig_BAL = New InternalBooks.CLS_eLayoutBookConfig_BAL

                        'Cargando combos 
                        CargarComboSeparationTypes()
                        DisableContactEditingControl()

                        ' A caller that sets eLayoutConfig_Info before showing the form opens it
                        ' in editing mode. The grid then binds to whatever list was given through
                        ' ReportQuestionInfo.
                        If Not eLayoutConfig_Info Is Nothing Then
                            'Cargando las propiedades del Control
                            LoadBindingControls()
                            IsEditing = True
                        Else

                            ' For a new configuration, empty entities and an empty book list are
                            ' created so that binding and saving have objects to work on.
                            eLayoutConfig_Info = New InternalBooks.CLS_eLayoutConfig_Info
                            eLayoutBookConfig_Info = New InternalBooks.CLS_eLayoutBookConfig_Info
                            m_eLayoutBookConfig_Info = New List(Of InternalBooks.CLS_eLayoutBookConfig_Info)

                        End If

                        ' A plain List does not raise change notifications. After adding or
                        ' removing items, RefreshDataSource must be called for the grid to show
                        ' them.
                        eLayoutBookConfigGridControl.DataSource = m_eLayoutBookConfig_Info

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        ' Finally restores the flags, the status message and the cursor even when
                        ' loading fails.
                        bStart = True
                        bEnableEvents = True
                        SetProgramMessage("")
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                    End Try

                End If
            End If

        End Sub

        ''' <summary>
        ''' Regresa el foco a los controles patrón del formulario y termina la edicion de los datos que están siendo manipulados con data bindings.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SaveBarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

            ' While another guarded handler is running, bEnableEvents is false and a click here is
            ' ignored.
            If bEnableEvents Then
                'Inicio de sección  para controlar que los eventos no generen una cascada
                bEnableEvents = False

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                SetProgramMessage("Guardando información...")

                Try
                    ' ConfigurationIsValid throws instead of returning False. Invalid input
                    ' therefore ends in the Catch below, which shows the message and leaves the
                    ' form open.
                    If ConfigurationIsValid() Then

                        ' The layout configuration is saved first because its returned id must be
                        ' set as eLayoutConfigId on the book configuration before that record is
                        ' saved.
                        Dim eLayoutConfigId As Integer = eLayoutConfig_BAL.Save(eLayoutConfig_Info)
                        eLayoutBookConfig_Info.eLayoutConfigId = eLayoutConfigId
                        eLayoutBookConfig_BAL.Save(eLayoutBookConfig_Info)

                        MessageBox.Show("Configuracion actualizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' DialogResult OK tells the caller that the save finished. It is reached
                        ' only when both saves returned without an exception.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    'Fin de sección para controlar que los eventos no generen una cascada
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If

        End Sub

        Private Sub BookButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            If bEnableEvents Then

                'Inicio de sección  para controlar que los eventos no generen una cascada
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try

                    ' The editor itself is passed as sender so that BookHelp can act on it.
                    CLS_BasicHelps.BookHelp(sender)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Finally
                    'Fin de sección para controlar que los eventos no generen una cascada
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub


#Region "Grid Control Configuracion de Layout"

        Private Sub tsbAddBookConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddBookConfig.Click


            Try


            Catch ex As Exception
                MessageBox.Show(String.Format("tsbAddBookConfig_Click: {0}", ex.Message))
            End Try

        End Sub

        Private Sub tsbEditBookConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditBookConfig.Click
            Try

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbEditBookConfig_Click: {0}", ex.Message))
            End Try
        End Sub

        Private Sub tsbDeleteBookConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDeleteBookConfig.Click
            If bEnableEvents Then

                ' The flags and cursor are restored in Finally even when deletion fails.
                Try
                    'Inicio de sección  para controlar que los eventos no generen una cascada
                    bEnableEvents = False

                    Me.Cursor = Cursors.WaitCursor

                    'Asegura que existe el DataSource en el control having GridControl
                    If Not IsNothing(eLayoutBookConfigGridControl.DataSource) Then

                        'Valida que exista un dataRow con el cual trabajar
                        If eLayoutBookConfigGridView.RowCount > 0 Then

                            'Pregunta si el usuario realmente desea borrar el registro
                            If MessageBox.Show("¿Confirma que desea eliminar el Book?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                Dim eLayoutBookConfig_BAL As New InternalBooks.CLS_eLayoutBookConfig_BAL
                                ' The value returned as Object is converted implicitly to Integer.
                                Dim Id As Integer = eLayoutBookConfigGridView.GetFocusedRowCellValue("Id")

                                Try

                                    If Not isNew Then
                                        eLayoutBookConfig_BAL.Delete(Id)
                                    End If

                                    ' DeleteRow expects a row handle but gets the data source
                                    ' index. The two match only because the designer disables
                                    ' sorting, grouping and filtering on this view. Turning any of
                                    ' those on would delete the wrong row.
                                    eLayoutBookConfigGridView.DeleteRow(eLayoutBookConfigGridView.GetFocusedDataSourceRowIndex())
                                    ' This refresh is needed because the bound List does not
                                    ' notify the grid of the removal.
                                    eLayoutBookConfigGridControl.RefreshDataSource()

                                Catch ex As Exception
                                    MessageBox.Show(String.Format("No fue posible borrar la variable debido al siguiente problema: {0}", ex.Message))
                                End Try

                            End If

                        End If

                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("tsbDeleteBookConfig_Click: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If


        End Sub
        Private Sub tsbCancelBookConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelBookConfig.Click
            Try

                ' Any pending edit on the Tag binding of BookButtonEdit is discarded.
                ' CancelControlCurrentEdit does nothing for a control without bindings.
                CancelControlCurrentEdit(BookButtonEdit, "Tag")

                ' Verifica el estado de la variable que controla si se está editando o agregando un nuevo registro
                If beLayoutBookConfigNewRow Then

                    'Asegura que exista el DataSource en el control having GridControl
                    If Not IsNothing(eLayoutBookConfigGridView.DataSource) Then

                        'Valida que exista dataRows con los cuales trabajar
                        If eLayoutBookConfigGridView.DataRowCount > 0 Then

                            ' * * Si está escribiendo un nuevo registro, entonces borra su posición en memoria y descarta los cambios * * ' 
                            eLayoutBookConfigGridView.DeleteRow(eLayoutBookConfigGridView.GetFocusedDataSourceRowIndex())

                        End If

                    End If

                End If

                ' The flag is cleared on every cancel so that a later cancel does not delete an
                ' existing row.
                beLayoutBookConfigNewRow = False
                DisableContactEditingControl()

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbCancelBookConfig_Click: {0}", ex.Message))
            End Try
        End Sub

        Private Sub tsbAcceptBookConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAcceptBookConfig.Click

            Try
                ' BookConfigConfigurationIsValid shows its own message and returns False, so the
                ' edit panel stays open for correction.
                If BookConfigConfigurationIsValid() Then
                    DisableContactEditingControl()
                    beLayoutBookConfigNewRow = False
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbAcceptBookConfig_Click: {0}", ex.Message))
            End Try

        End Sub

        Private Sub BookIdButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BookButtonEdit.ButtonClick
            If bEnableEvents Then

                'Inicio de sección  para controlar que los eventos no generen una cascada
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try

                    CLS_BasicHelps.BookHelp(sender)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Finally
                    'Fin de sección para controlar que los eventos no generen una cascada
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub


#End Region

        ''' <summary>
        ''' Valida que la selección de la configuracion sea valido
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ConfigurationIsValid() As Boolean

            Try

                'Valida nombre
                If String.IsNullOrEmpty(NameTextEdit.Text) Then
                    ' Focus moves to the failing field before throwing, so the user lands where
                    ' the correction is needed. Checks run in screen order and the first failure
                    ' stops the rest. Whitespace-only text passes these checks.
                    NameTextEdit.Focus()
                    Throw New Exception("El campo nombre es obligatorio.")
                End If

                'Valida descripcion
                If String.IsNullOrEmpty(DescriptionTextEdit.Text) Then
                    DescriptionTextEdit.Focus()
                    Throw New Exception("El campo Descripción es obligatorio.")
                End If

                'Valida extension de archivo
                If String.IsNullOrEmpty(FileExtentionTextEdit.Text) Then
                    FileExtentionTextEdit.Focus()
                    Throw New Exception("Debe especificar la extensión del archivo a importar.")
                End If

                'Valida el tipo de importacion
                Select Case SeparationTypeComboBoxEdit.SelectedIndex

                    ' The combo is filled from Enum.GetNames, so index 0 is the first
                    ' SeparationTypes name in underlying-value order. Only that type requires a
                    ' field separator. With nothing selected the index is -1 and no separator is
                    ' checked.
                    Case 0 'Por delimitador

                        If String.IsNullOrEmpty(SeparatorTextEdit.Text) Then
                            SeparatorTextEdit.Focus()
                            Throw New Exception("Debe especificar el separador de los campos en el archivo a importar.")
                        End If

                End Select

                'Valida separador decimal
                If String.IsNullOrEmpty(DecimalSeparatorTextEdit.Text) Then
                    DecimalSeparatorTextEdit.Focus()
                    Throw New Exception("Debe especificar el separador decimal del archivo a importar.")
                End If

                'Carga Binding
                EndBindingControls()

                ' Screen values are copied into eLayoutConfig_Info only after every check passes,
                ' so a failed validation leaves the entity unchanged.
                Return True

            Catch ex As Exception
                ' The error is rethrown with only its message, so the caller's Catch shows just
                ' that text.
                Throw New Exception(ex.Message)
            End Try
        End Function


#Region "Controles Vinculados con la fuente de datos (DataBindings)"

        ''' <summary>
        ''' Limpiar los controles que se vincularan, requiere de una clase InternalPrograms.eLayoutConfig_Info previamente lista en el control
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub LoadBindingControls()

        End Sub

        ''' <summary>
        ''' Leer los datos de la pantalla y los traslada a la clse  Internal.Internal.eLayoutConfig_Info para su grabación
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub EndBindingControls()

            With eLayoutConfig_Info
                .Name = NameTextEdit.Text
                .Description = DescriptionTextEdit.Text
                .FileExtention = FileExtentionTextEdit.Text
                ' This stores the combo position, not the enum name. The value is -1 when no type
                ' was chosen.
                .SeparationType = SeparationTypeComboBoxEdit.SelectedIndex
                .Separator = SeparatorTextEdit.Text
                .EndLine = EndLineTextEdit.Text
                .DecimalSeparator = DecimalSeparatorTextEdit.Text
            End With
        End Sub
#End Region


#Region "Combos"
        Private Sub CargarComboSeparationTypes()

            ' The combo order follows GetNames, which sorts names by underlying value.
            ' SelectedIndex depends on this order.
            Dim sTypes() As String = System.Enum.GetNames(GetType(InternalBooks.CLS_eLayoutConfig_Info.SeparationTypes))

            If Not sTypes Is Nothing Then
                If sTypes.Length > 0 Then
                    For Each sType As String In sTypes
                        ' Items are appended, not replaced. A second call would list each type
                        ' twice.
                        SeparationTypeComboBoxEdit.Properties.Items.Add(sType)
                    Next
                End If
            End If

        End Sub
#End Region

#Region "Activa /Desactiva Controles"
        Private Sub EnableContactEditingControl()

            EditionPanelControl.Enabled = True
            EditionPanelControl.Visible = True

            ' The grid and its toolbar are locked during editing so the focused row cannot change
            ' mid-edit.
            eLayoutBookConfigGridControl.Enabled = False

            ParameterPrincipalControlToolStrip.Enabled = False

            BookButtonEdit.Focus()

        End Sub

        Private Sub DisableContactEditingControl()

            ' This hides the edit panel, unlocks the grid and toolbar, and refreshes the grid so
            ' changes to the plain List become visible.
            EditionPanelControl.Enabled = False
            EditionPanelControl.Visible = False

            eLayoutBookConfigGridControl.Enabled = True

            ParameterPrincipalControlToolStrip.Enabled = True
            eLayoutBookConfigGridControl.RefreshDataSource()

        End Sub

        ''' <summary>
        ''' Valida que la selección de la configuracion sea valido
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function BookConfigConfigurationIsValid() As Boolean

            Try
                'Valida Book
                If String.IsNullOrEmpty(BookButtonEdit.Text) Then

                    'Muestra una mensaje de error y termina
                    MessageBox.Show("Debe seleccionar un Book hacia donde se realizara la importación.")
                    BookButtonEdit.Focus()
                    Return False

                End If

                Return True

            Catch ex As Exception
                ' After this message the function ends without a Return, so it yields False.
                MessageBox.Show(String.Format("ParameterConfigurationIsValid: {0}", ex.Message))
            End Try

        End Function

        Private Sub EndControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try

                ' Controls without data bindings are skipped. Otherwise the pending edit is
                ' committed through the binding manager.
                If Sender.DataBindings.Count > 0 Then
                    If Not Sender.DataBindings(PropertyName).BindingManagerBase Is Nothing Then Sender.DataBindings(PropertyName).BindingManagerBase.EndCurrentEdit()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))
            End Try

        End Sub

        Private Sub CancelControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try

                If Sender.DataBindings.Count > 0 Then
                    If Not Sender.DataBindings(PropertyName).BindingManagerBase Is Nothing Then Sender.DataBindings(PropertyName).BindingManagerBase.CancelCurrentEdit()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CancelControlCurrentEdit: {0}", ex.Message))
            End Try
        End Sub

#End Region


    End Class
End Namespace
