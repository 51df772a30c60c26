Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

''' <summary>
''' CONFIGURACION DE BOOK
''' </summary>
Public Class EC200030
    Private Book As CLS_BookInfo
    Private dtTemplates As DataTable
    ''' <summary>
    ''' Obtiene o establece el identificador del book
    ''' </summary>
    Public Property BookId() As Integer

    ''' <summary>
    ''' Obtiene o establece el nombre del book
    ''' </summary>
    Public Property BookName() As String = ""

    ''' <summary>
    ''' Obtiene o establece el identificador de plantilla
    ''' </summary>
    Public Property TemplateId() As Integer

    ''' <summary>
    ''' EC200030_Activated
    ''' </summary>
    Private Sub EC200030_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Activated fires every time the form regains focus. Setup must run only once, because
        ' adding a second binding for the same control property throws.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                Try
                    ' Desactiva el indicador para evitar el doble clic
                    bEnableEvents = False

                    ' Muestra el puntero de ocupado
                    Cursor = Cursors.WaitCursor

                    If Not String.IsNullOrEmpty(BookName) Then
                        ' Asigna el nombre del book
                        NameTextEdit.Text = BookName
                    End If


                    ' Inicializa el objeto de negocio
                    Dim oBRBook As New CLS_Book

                    ' Valida si se va a editar o agregar un book
                    If Book Is Nothing Then
                        ' An id of zero or less starts a new, empty book; only a positive id loads
                        ' an existing one.
                        If BookId > 0 Then
                            ' Muestra el mensaje de progreso
                            SetProgramMessage("Obteniendo datos del book...")

                            ' Obtiene la informacion de un book
                            Book = oBRBook.GetBook(BookId)

                            ' The name can be edited only while creating a book, not after loading
                            ' one.
                            NameTextEdit.Properties.ReadOnly = True
                        Else

                            Book = New CLS_BookInfo

                            If Not String.IsNullOrEmpty(BookName) Then
                                ' Asigna el nombre del book
                                Book.Name = BookName
                            End If
                        End If
                    End If

                    SetProgramMessage("Obteniendo tabla de plantillas disponibles...")
                    ' Obtiene el catálogo de plantillas disponibles
                    dtTemplates = CLS_Template.GetSimpleHelpTable()

                    ' Asigna los datos enlazables a los controles
                    NameTextEdit.DataBindings.Add("Text", Book, "Name")
                    DescriptionTextEdit.DataBindings.Add("Text", Book, "Description")
                    NextFolioTextEdit.DataBindings.Add("Text", Book, "ActualFolio")
                    MandatoryProcessTextEdit.DataBindings.Add("Text", Book, "MandatoryProcess")
                    MandatoryParametersTextEdit.DataBindings.Add("Text", Book, "MandatoryParameters")
                    OptionalProcessTextEdit.DataBindings.Add("Text", Book, "OptionalProcess")
                    OptionalParametersTextEdit.DataBindings.Add("Text", Book, "OptionalParameters")
                    ' Plantilla
                    With TemplatesLookUpEdit
                        .DataBindings.Add("EditValue", Book, "TemplateId")
                        .Properties.DataSource = dtTemplates
                        ' Relies on column order: the catalogue's second column is shown and its
                        ' first column is stored as the key. A table with fewer than two columns
                        ' throws here, and the catch below reports it.
                        .Properties.DisplayMember = dtTemplates.Columns.Item(1).ColumnName
                        .Properties.ValueMember = dtTemplates.Columns.Item(0).ColumnName
                    End With

                    Dim oBRReport As New CLS_ReportBAL
                    Dim dtReports As DataTable

                    dtReports = oBRReport.GetSimpleHelpTable()

                    With Report1LookUpEdit
                        .DataBindings.Add("EditValue", Book, "Report1")
                        .Properties.DataSource = dtReports
                        .Properties.DisplayMember = dtReports.Columns.Item(1).ColumnName
                        .Properties.ValueMember = dtReports.Columns.Item(0).ColumnName
                    End With

                    ' Both report lookups share the same table, so they always offer the same
                    ' list.
                    With Report2LookUpEdit
                        .DataBindings.Add("EditValue", Book, "Report2")
                        .Properties.DataSource = dtReports
                        .Properties.DisplayMember = dtReports.Columns.Item(1).ColumnName
                        .Properties.ValueMember = dtReports.Columns.Item(0).ColumnName
                    End With

                Catch ex As Exception
                    ' bStart is already False at this point, so a failed setup is not retried when
                    ' the form is activated again. The Finally block still restores the cursor and
                    ' re-enables events.
                    MessageBox.Show(String.Format("EC200030_Activated: {0}", ex.Message))
                Finally
                    ' Oculta el mensaje de progreso
                    SetProgramMessage("")

                    ' Devuelve el puntero estándar
                    Cursor = Cursors.Default

                    ' Activa el indicador para también volver a activar los eventos
                    bEnableEvents = True
                End Try
            End If
        End If

    End Sub

End Class
