' Offers Shared lookup "help" routines for a WinForms UI. Most of them load a key/description
' DataTable from a business-layer class and pass it to Funciones.ayudaF4x_ or ayudaF4_ to show a
' modal picker. Others open a dedicated selection form (books, templates, filters). On a choice,
' the key goes into the caller's control Tag and the display text into its Text, through late
' binding on an Object parameter. GetHelp maps an element-type code to one of these routines, with
' a file-open dialog as the fallback. Nearly every routine catches its own exceptions and shows
' them in a MessageBox rather than rethrowing. The two field routines build their tables from
' template fields, and ayudaF4x__CxC turns any table into all-string columns before showing its
' own picker form.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.EVRERA


Namespace eBOOK
''' <summary>
''' Holds only Shared members and no fields, so no state carries between calls and callers never
''' need an instance.
''' </summary>
Public Class CLS_BasicHelps
#Region "SUBCONJUNTOS"
    ''' <summary>
    ''' Lists subsets from CLS_SubSet, treating column 0 as the key and column 1 as the description
    ''' whatever their names are. On a pick, Tag gets column 0's raw value and Text the trimmed
    ''' description. TxtField is Object, so Tag and Text are resolved at run time, and an object
    ''' lacking them raises an exception that the Catch reports.
    ''' </summary>
    Public Shared Sub SubSetHelp(ByVal TxtField As Object)
        Try
            Dim BalSubSet As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
            Dim Dt_Subsets As DataTable = BalSubSet.GetSimpleHelpTable

            ' AndAlso short-circuits, so Rows.Count is never read on a missing table. A missing
            ' table and a zero-row table both end in the same "no data" message instead of an
            ' empty dialog.
            If Not Dt_Subsets Is Nothing AndAlso Dt_Subsets.Rows.Count > 0 Then
                ' The second argument is the initial filter text, empty here. Then come
                ' column-name/caption pairs, with the unused pairs passed as empty strings. A
                ' Nothing result is treated as no choice.
                Dim Dr_Selected As DataRow = Funciones.ayudaF4x_(Dt_Subsets, "", "Ayuda de subconjuntos", Dt_Subsets.Columns(0).ColumnName, "Id", Dt_Subsets.Columns(1).ColumnName, "Descripción", "", "", "", "")
                If Not Dr_Selected Is Nothing Then
                    ' A Nothing TxtField skips the write-back but does not stop the dialog from
                    ' being shown above.
                    If Not TxtField Is Nothing Then
                        ' Column names are taken from the returned row's own Table, so the lookup
                        ' is by name on whichever table the row belongs to.
                        TxtField.Tag = Dr_Selected(Dr_Selected.Table.Columns(0).ColumnName)
                        TxtField.Text = Dr_Selected(Dr_Selected.Table.Columns(1).ColumnName).ToString.Trim
                    End If
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.SubSetHelp: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "CICLOS DE FIRMAS"
    ''' <summary>
    ''' Same flow as SubSetHelp, fed by CLS_CicloDeFirmasBAL. Column names are read from dt instead
    ''' of the row's table. CicloFirmas_Help reads the same source but shows three columns and
    ''' writes untrimmed strings.
    ''' </summary>
    Public Shared Sub GetCicloDeFirmasHelp(ByVal TxtField As Object)
        Try
            Dim bal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            Dim dt As DataTable = bal.GetSimpleHelpTable

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Dim Dr_Selected As DataRow = Funciones.ayudaF4x_(dt, "", "Ayuda de Ciclos de Firmas", dt.Columns(0).ColumnName, "Id", dt.Columns(1).ColumnName, "Descripción", "", "", "", "")
                If Not Dr_Selected Is Nothing Then
                    TxtField.Tag = Dr_Selected(dt.Columns(0).ColumnName)
                    TxtField.Text = Dr_Selected(dt.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.GetCicloDeFirmasHelp: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "CUBOS"
    ' Descripción: Despliega una ventana de ayuda para seleccionar un cubo
    ' Fecha de Creación: 02/JUNIO/2009
    Public Shared Sub OLAPCubeHelp(ByVal TxtField As Object)
        ' Same pick-and-write flow as SubSetHelp, fed by CLS_OLAPCube; GetHelp routes the OLAPCUBE
        ' code here.
        Try
            Dim BalOLAPCube As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
            Dim Dt_OLAPCube As DataTable = BalOLAPCube.GetSimpleHelpTable

            If Not Dt_OLAPCube Is Nothing AndAlso Dt_OLAPCube.Rows.Count > 0 Then
                Dim Dr_Selected As DataRow = Funciones.ayudaF4x_(Dt_OLAPCube, "", "Ayuda de cubos de datos", Dt_OLAPCube.Columns(0).ColumnName, "Id", Dt_OLAPCube.Columns(1).ColumnName, "Descripción", "", "", "", "")
                If Not Dr_Selected Is Nothing Then
                    If Not TxtField Is Nothing Then
                        TxtField.Tag = Dr_Selected(Dr_Selected.Table.Columns(0).ColumnName)
                        TxtField.Text = Dr_Selected(Dr_Selected.Table.Columns(1).ColumnName).ToString.Trim
                    End If
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BasicHelps.OLAPCubeHelp: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "LIBROS"
    '' Descripción: Despliega una ventana de ayuda para seleccionar un libro
    '   Fecha de Creación: 18/FEBRERO/2007
    Public Shared Sub BookHelp(ByVal Sender As Object)
        ' Uses the xEBA210010 form instead of a generic list. Using disposes the form when the
        ' block ends, including on an exception. Only an OK result with SelectedBookId > 0 writes
        ' back, so an id of 0 counts as no book. Tag gets the numeric id and Text the name.
        ' GetHelp sends BOOK, CALCS and DELREC here.
        Try
            Using oForm As New xEBA210010
                If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If oForm.SelectBookXtraUserControl1.SelectedBookId > 0 Then
                        Sender.Tag = oForm.SelectBookXtraUserControl1.SelectedBookId
                        Sender.Text = oForm.SelectBookXtraUserControl1.SelectedBookName
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BasicHelps.BookHelp: {0}", ex.Message))
        End Try

    End Sub

    Public Shared Sub BookHelp(ByVal Sender As Object, ByVal ConnectionString As String, ByRef BookDescription As String)
        ' The object initializer sets ConnectionString before ShowDialog, so the form is
        ' configured before it is displayed. BookDescription is ByRef and is written only on a
        ' valid pick; on cancel, id 0 or an exception it keeps whatever the caller passed in.
        Try
            Using oForm As New xEBA210010() With {.ConnectionString = ConnectionString}
                If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If oForm.SelectBookXtraUserControl1.SelectedBookId > 0 Then
                        Sender.Tag = oForm.SelectBookXtraUserControl1.SelectedBookId
                        Sender.Text = oForm.SelectBookXtraUserControl1.SelectedBookName
                        BookDescription = oForm.SelectBookXtraUserControl1.SelectedBookDescription
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BasicHelps.BookHelp: {0}", ex.Message))
        End Try

    End Sub

    Public Shared Function BookHelp() As String
        ' Starts as "", which is what the caller gets on cancel or on an exception caught below.
        Dim Libro As String = ""
        Try
            Using oForm As New xEBA210010
                ' Unlike the Sub overloads, SelectedBookId is not tested, so an OK result returns
                ' whatever SelectedBookName holds even when no valid id was chosen.
                If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Libro = oForm.SelectBookXtraUserControl1.SelectedBookName
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BasicHelps.BookHelp: {0}", ex.Message))
        End Try
        Return Libro
    End Function
#End Region

#Region "VISTAS"
    Public Shared Sub ViewHelp(ByVal Sender As Object)
        ' CLS_View.GetSimpleHelpTable is called as a Shared member, so no instance is created.
        ' GetHelp sends VISTA here.
        Try
            Dim dt As DataTable
            dt = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Dim dr_selected As DataRow = Funciones.ayudaF4x_(dt, "", "Ayuda de vistas", dt.Columns(0).ColumnName, "Id", dt.Columns(1).ColumnName, "Descripción", "", "", "", "")
                ' The Nothing test on Sender sits after the dialog, so the user still sees the
                ' list even when there is no control to fill.
                If Not dr_selected Is Nothing AndAlso Not Sender Is Nothing Then
                    Sender.Tag = dr_selected(dr_selected.Table.Columns(0).ColumnName)
                    Sender.Text = dr_selected(dr_selected.Table.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.ViewHelp: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "REPORTES"

    Public Shared Sub ReportHelp(ByVal Sender As Object)
        ' Same shape as ViewHelp, but built on a CLS_ReportBAL instance; GetHelp routes REPORTE
        ' here.
        Try
            Dim bal As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
            Dim dt As DataTable = bal.GetSimpleHelpTable
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Dim dr_selected As DataRow = Funciones.ayudaF4x_(dt, "", "Ayuda de reportes", dt.Columns(0).ColumnName, "Id", dt.Columns(1).ColumnName, "Descripción", "", "", "", "")
                If Not dr_selected Is Nothing AndAlso Not Sender Is Nothing Then
                    Sender.Tag = dr_selected(dr_selected.Table.Columns(0).ColumnName)
                    Sender.Text = dr_selected(dr_selected.Table.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.ReportHelp: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "CAMPOS"
    ''' <summary>
    ''' Builds a two-column table, "fieldname" and "fielddescription", from a template's fields
    ''' without showing any dialog, and returns it or Nothing. The Section enum becomes a one-letter
    ''' code: Encabezado gives "E" and any other value gives "D". IIf returns Object, converted to
    ''' the string argument at run time.
    ''' </summary>
    Public Overloads Shared Function GetFieldHelpTable(ByVal TemplateId As Integer, ByVal Section As CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType, ByVal IncludeInternalFields As Boolean) As DataTable
        ' Assigning to the function name sets the return value up front, so an empty collection or
        ' a caught exception returns Nothing.
        GetFieldHelpTable = Nothing
        Try
            'Obtienes todos los campos asociados a la plantilla agregando tambien los fijos (Folio, Orden, Calificación, etc)
            Dim colFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, IIf(Section = CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.Encabezado, "E", "D"))

            ' Fixed fields are added only on request, combined through the collection's +
            ' operator, so the result depends on how that operator merges.
            If IncludeInternalFields = True Then
                colFields += (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields(CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.Encabezado)
            End If

            ' Sorting runs after the merge, so fixed and template fields share a single tab-index
            ' order instead of the fixed ones trailing. The Nothing and Count test below checks
            ' what the sort returns.
            colFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(colFields)

            If Not colFields Is Nothing AndAlso colFields.Count > 0 Then

                Dim shTable As New DataTable
                Dim drTable As DataRow
                shTable.Columns.Add("fieldname", GetType(System.String))
                shTable.Columns.Add("fielddescription", GetType(System.String))

                ' Writes one row per field in sorted order, keeping the field name as the key
                ' column.
                For Each oTemplateField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In colFields
                    drTable = shTable.NewRow
                    drTable.Item("fieldname") = oTemplateField.FieldName
                    drTable.Item("fielddescription") = oTemplateField.Description
                    shTable.Rows.Add(drTable)
                Next
                GetFieldHelpTable = shTable
            Else
                ' Although this overload shows no picker, an empty collection still pops this
                ' message, so table-only callers also see it.
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetFieldHelpTable: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Same as the overload above, but it keeps only fields whose stored type text equals the name
    ''' of the FieldType enum member. The comparison trims both sides and ignores case.
    ''' </summary>
    Public Overloads Shared Function GetFieldHelpTable(ByVal TemplateId As Integer, ByVal Section As CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType, ByVal FieldType As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes, ByVal IncludeInternalFields As Boolean) As DataTable
        GetFieldHelpTable = Nothing
        Try
            'Obtienes todos los campos asociados a la plantilla agregando tambien los fijos (Folio, Orden, Calificación, etc)
            Dim colFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, IIf(Section = CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.Encabezado, "E", "D"))

            If IncludeInternalFields = True Then
                colFields += (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields(CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.Encabezado)
            End If

            colFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(colFields)

            If Not colFields Is Nothing AndAlso colFields.Count > 0 Then

                Dim shTable As New DataTable
                Dim drTable As DataRow
                shTable.Columns.Add("fieldname", GetType(System.String))
                shTable.Columns.Add("fielddescription", GetType(System.String))

                For Each oTemplateField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In colFields
                    ' Nothing entries are skipped. The emptiness test above ran on the unfiltered
                    ' collection, so if, say, five fields exist and none match, the caller gets a
                    ' table with both columns and zero rows, not Nothing, and sees no message.
                    If Not oTemplateField Is Nothing AndAlso String.Compare(oTemplateField.FieldType.Trim(), FieldType.ToString().Trim(), True) = 0 Then
                        drTable = shTable.NewRow
                        drTable.Item("fieldname") = oTemplateField.FieldName
                        drTable.Item("fielddescription") = oTemplateField.Description
                        shTable.Rows.Add(drTable)
                    End If
                Next
                GetFieldHelpTable = shTable
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BasicHelps.GetFieldHelpTable: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Takes Section as a raw string and passes it unchanged to both the template lookup and
    ''' GetFixedFields, where GetFieldHelpTable maps an enum instead. It builds the same two-column
    ''' table and shows it in a picker. Both Tag and Text end up as trimmed strings here, unlike the
    ''' lookups that store a raw key.
    ''' </summary>
    Public Shared Sub FieldHelp(ByVal Sender As Object, ByVal TemplateId As Integer, ByVal Section As String, ByVal IncludeInternalFields As Boolean)

        Try
            'Obtienes todos los campos asociados a la plantilla agregando tambien los fijos (Folio, Orden, Calificación, etc)
            Dim colFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, Section)

            If IncludeInternalFields = True Then
                colFields += (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields(Section)
            End If

            colFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(colFields)

            If Not colFields Is Nothing AndAlso colFields.Count > 0 Then

                Dim shTable As New DataTable
                Dim drTable As DataRow
                shTable.Columns.Add("fieldname", GetType(System.String))
                shTable.Columns.Add("fielddescription", GetType(System.String))

                For Each oTemplateField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In colFields
                    drTable = shTable.NewRow
                    drTable.Item("fieldname") = oTemplateField.FieldName
                    drTable.Item("fielddescription") = oTemplateField.Description
                    shTable.Rows.Add(drTable)
                Next

                ' The column names passed are the fixed ones created just above, so the picker and
                ' the write-back below agree on them.
                Dim dr_selected As DataRow = Funciones.ayudaF4x_(shTable, "", "Ayuda de Campos", "fieldname", "Campo", "fielddescription", "Descripción", "", "", "", "")
                If Not dr_selected Is Nothing Then
                    Sender.Tag = dr_selected.Item("fieldname").ToString.Trim
                    Sender.Text = dr_selected.Item("fielddescription").ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If

        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.FieldHelp: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Same as the FieldHelp above with a type filter. Both the stored type and FieldType are
    ''' trimmed and upper-cased, so "date " and "DATE" match.
    ''' </summary>
    Public Shared Sub FieldHelp(ByVal Sender As Object, ByVal TemplateId As Integer, ByVal Section As String, ByVal FieldType As String, ByVal IncludeInternalFields As Boolean)
        Try
            'Obtienes todos los campos asociados a la plantilla agregando tambien los fijos (Folio, Orden, Calificación, etc)
            Dim colFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, Section)

            If IncludeInternalFields = True Then
                colFields += (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields(Section)
            End If

            colFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(colFields)

            If Not colFields Is Nothing AndAlso colFields.Count > 0 Then

                Dim shTable As New DataTable
                Dim drTable As DataRow
                shTable.Columns.Add("fieldname", GetType(System.String))
                shTable.Columns.Add("fielddescription", GetType(System.String))

                ' The filtered table is passed to the picker even if no row survived the type
                ' test.
                For Each oTemplateField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In colFields
                    If Not oTemplateField Is Nothing AndAlso oTemplateField.FieldType.Trim.ToUpper() = FieldType.Trim.ToUpper() Then
                        drTable = shTable.NewRow
                        drTable.Item("fieldname") = oTemplateField.FieldName
                        drTable.Item("fielddescription") = oTemplateField.Description
                        shTable.Rows.Add(drTable)
                    End If
                Next

                Dim dr_selected As DataRow = Funciones.ayudaF4x_(shTable, "", "Ayuda de Campos", "fieldname", "Campo", "fielddescription", "Descripción", "", "", "", "")
                If Not dr_selected Is Nothing Then
                    Sender.Tag = dr_selected.Item("fieldname").ToString.Trim
                    Sender.Text = dr_selected.Item("fielddescription").ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If

        Catch ex As Exception
            MessageBox.Show("CLS_BasicHelps.FieldHelp: " & ex.Message)
        End Try

    End Sub

#End Region

#Region "FILTROS"
    ''' <summary>
    ''' Configures xEBC440013 with the template and three display switches, all set before
    ''' ShowDialog. The result is written only when the dialog returns OK, a SelectedFilter exists
    ''' and Sender is not Nothing. Tag gets FilterId and Text gets FilterDescription.
    ''' </summary>
    Public Overloads Shared Sub FilterHelp(ByVal Sender As Object, ByVal TemplateId As Integer, ByVal AllowVariableFilters As Boolean, ByVal ShowSelectionPanel As Boolean, ByVal UseBrackets As Boolean)
        Try
            Using oForm As New xEBC440013
                With oForm
                    .AllowVariableFilters = AllowVariableFilters
                    .Template = TemplateId
                    .ShowSelectionPanel = ShowSelectionPanel
                    .UseBrackets = UseBrackets
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If Not .SelectedFilter Is Nothing Then
                            If Not Sender Is Nothing Then
                                Sender.Tag = .SelectedFilter.FilterId
                                Sender.Text = .SelectedFilter.FilterDescription
                            End If
                        End If
                    End If
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("FilterHelp: {0}", ex.Message))
        End Try
    End Sub

    Public Overloads Shared Sub FilterHelp(ByVal TemplateId As Integer, ByVal AllowVariableFilters As Boolean, ByVal ShowSelectionPanel As Boolean, ByVal UseBrackets As Boolean)
        Try
            ' Passing Nothing as Sender still runs the whole dialog, but the inner Nothing check
            ' means no control is filled. The inner overload catches its own exceptions, so this
            ' Catch sees only failures of the call itself.
            FilterHelp(Nothing, TemplateId, AllowVariableFilters, ShowSelectionPanel, UseBrackets)
        Catch ex As Exception
            MessageBox.Show(String.Format("FilterHelp: {0}", ex.Message))
        End Try

    End Sub

#End Region

#Region "VISTAS Y LIBROS"
    ''' <summary>
    ''' Merges books and views into one Id/Name list, books first and then views, and shows it in a
    ''' single picker seeded with the control's current Text. Id is typed Int32, so each source key
    ''' is converted on assignment, and a key that can't convert raises an exception the Catch
    ''' reports. Unlike most routines here, there is no overall emptiness test: if both sources are
    ''' empty, the picker still gets a zero-row table.
    ''' </summary>
    Public Shared Sub BookViewHelp(ByVal Sender As Object)

        Try
            Dim bal_book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim dt_books As DataTable = bal_book.GetSimpleHelpTable
            Dim bal_view As New CoreFoundation.eBook.BusinessLayer.CLS_View
            Dim dt_views As DataTable = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable
            Dim dr_views As DataRow
            Dim dt_books_views As New DataTable("BooksViews")
            dt_books_views.Columns.Add("Id", GetType(System.Int32))
            dt_books_views.Columns.Add("Name", GetType(System.String))

            ' Each source is tested on its own, so a missing book table still lets the view rows
            ' through, and the reverse.
            If Not dt_books Is Nothing AndAlso dt_books.Rows.Count > 0 Then
                For Each dr_book As DataRow In dt_books.Rows
                    Dim dr As DataRow = dt_books_views.NewRow
                    dr("Id") = dr_book(dt_books.Columns(0).ColumnName)
                    dr("Name") = dr_book(dt_books.Columns(1).ColumnName).ToString.Trim()
                    dt_books_views.Rows.Add(dr)
                Next
            End If
            If Not dt_views Is Nothing AndAlso dt_views.Rows.Count > 0 Then
                For Each dr_view As DataRow In dt_views.Rows
                    dr_views = dt_books_views.NewRow
                    dr_views("Id") = dr_view(dt_views.Columns(0).ColumnName)
                    dr_views("Name") = dr_view(dt_views.Columns(1).ColumnName).ToString.Trim()
                    dt_books_views.Rows.Add(dr_views)
                Next
            End If
            ' Sender.Text is read here as the initial filter, before any Nothing test on Sender.
            Dim dr_selected As DataRow = Funciones.ayudaF4x_(dt_books_views, Sender.Text, "Ayuda de Books/Vistas", dt_books_views.Columns(0).ColumnName, "Id", dt_books_views.Columns(1).ColumnName, "Descripción", "", "", "", "")
            If Not dr_selected Is Nothing AndAlso Not Sender Is Nothing Then
                Sender.Tag = dr_selected(dr_selected.Table.Columns(0).ColumnName)
                Sender.Text = dr_selected(dr_selected.Table.Columns(1).ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("BookViewHelp: {0}", ex.Message))
        End Try

    End Sub

#End Region

#Region "TABLEROS DE CONTROL"
    ''' <summary>
    ''' Uses fixed column names: ID, NOMBRE20 shown as TABLERO, and FORREP20 shown as TIPO. The
    ''' table goes to the picker without a Nothing or row-count test. GetHelp sends TABLERO and
    ''' TAB_EX here, while DASHBOARD goes to Dashboard_Help, a different routine and data source.
    ''' </summary>
    Public Shared Sub DashBoardHelp(ByVal sender As Object)

        Try
            Dim balDashBoard As New CoreFoundation.eBook.BusinessLayer.CLS_DashBoard
            Dim dtHelp As DataTable = balDashBoard.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, "", "Ayuda de Tableros", "ID", "ID", "NOMBRE20", "TABLERO", "FORREP20", "TIPO", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected("NOMBRE20").ToString.Trim
                ' Concatenating with "" makes Tag hold the text form of ID (15 becomes "15")
                ' rather than the raw column value.
                sender.Tag = "" & drSelected("ID")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("DashBoardHelp: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "PLANTILLAS"
    ''' <summary>
    ''' Has no Try/Catch, so exceptions from the form reach the caller; through GetHelp they land in
    ''' its Catch. Only a positive SelectedTemplateId is written back, with Tag as its text form.
    ''' GetHelp uses this for IMPORTAR.
    ''' </summary>
    Public Shared Sub TemplateHelp(ByVal sender As Object)

        Using oForm As New xEBA220010
            If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If oForm.SelectedTemplateId > 0 Then
                    sender.Text = oForm.SelectedTemplateName
                    sender.Tag = "" & oForm.SelectedTemplateId
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the chosen id on OK with id &gt; 0. Otherwise the function ends without a Return and
    ''' yields the Integer default 0, which callers can read as "nothing chosen".
    ''' </summary>
    Public Shared Function TemplateHelp() As Integer

        Using oForm As New xEBA220010
            If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If oForm.SelectedTemplateId > 0 Then
                    Return oForm.SelectedTemplateId
                End If
            End If
        End Using

    End Function
#End Region

#Region "WORKSPACES"
    ''' <summary>
    ''' Seeds the picker with the control's current Text, so sender must not be Nothing. Column 0 is
    ''' the key and column 1 the name. GetHelp sends both REF_WS and MOD_WS here.
    ''' </summary>
    Public Shared Sub WorkspaceHelp(ByVal sender As Object)

        Try
            Dim bal_workspace As New CoreFoundation.eBook.BusinessLayer.CLS_WorkSpace
            Dim dt_workspace As DataTable = bal_workspace.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dt_workspace, sender.Text, "Ayuda de Workspace", dt_workspace.Columns(0).ColumnName, "ID", dt_workspace.Columns(1).ColumnName, "Nombre", "", "", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dt_workspace.Columns(1).ColumnName).ToString.Trim
                sender.Tag = "" & drSelected(dt_workspace.Columns(0).ColumnName)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("WorkspaceHelp: {0}", ex.Message))
        End Try

    End Sub
#End Region

#Region "MENU OPCIONES"
    ''' <summary>
    ''' Reads its menu options from the ribbon configuration class in Welravia rather than from an
    ''' eBook class. The first two columns are used as key and caption, and GetHelp has no code that
    ''' leads here.
    ''' </summary>
    Public Shared Sub MenuOptionHelp(ByVal sender As Object)

        Try
            Dim bal_menu_op As New CoreFoundation.Welravia.BusinessLayer.CLS_RibbonConfiguration
            Dim dt_menu_op As DataTable = bal_menu_op.GetOptionMenu
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dt_menu_op, sender.Text, "Ayuda de Opciones de Menu", dt_menu_op.Columns(0).ColumnName, "ID", dt_menu_op.Columns(1).ColumnName, "Opcion", "", "", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dt_menu_op.Columns(1).ColumnName).ToString.Trim
                sender.Tag = "" & drSelected(dt_menu_op.Columns(0).ColumnName)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("MenuOptionHelp: {0}", ex.Message))
        End Try

    End Sub
#End Region

#Region "LISTA DE TAREAS"
    ''' <summary>
    ''' Uses column 2 as the name and skips column 1. The table therefore needs at least three
    ''' columns; otherwise Columns(2) throws an IndexOutOfRangeException, which the Catch reports.
    ''' GetHelp routes LISTA here.
    ''' </summary>
    Public Shared Sub TaskListHelp(ByVal sender As Object)

        Try
            Dim bal_task_list As New CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
            Dim dt_task_list As DataTable = bal_task_list.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dt_task_list, sender.Text, "Ayuda de Listas de Tareas", dt_task_list.Columns(0).ColumnName, "ID", dt_task_list.Columns(2).ColumnName, "Nombre", "", "", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dt_task_list.Columns(2).ColumnName).ToString.Trim
                sender.Tag = "" & drSelected(dt_task_list.Columns(0).ColumnName)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("TaskListHelp: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Same two-column pattern over CLS_BookVirtual, reached from GetHelp with ACT_BV.
    ''' </summary>
    Public Shared Sub VirtualBookHelp(ByVal sender As Object)
        Try
            Dim balvBook As New CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual
            Dim dtHelp As DataTable = balvBook.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Books Virtuales", dtHelp.Columns(0).ColumnName, "ID", dtHelp.Columns(1).ColumnName, "Nombre", "", "", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString.Trim
                sender.Tag = "" & drSelected(dtHelp.Columns(0).ColumnName)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("VirtualBookHelp: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "CAPTURAS ENCABEZADO/DETALLE"

    Public Shared Sub GroupedCaptureHelp(ByVal sender As Object)
        Try
            Dim balCaptures As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
            Dim dtHelp As DataTable = balCaptures.GetSimpleHelpTable
            ' The description column is passed as the first pair and the id as the second, so the
            ' picker lists description first. The write-back still takes Text from column 1 and
            ' Tag from column 0, both trimmed strings.
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Capturas Enc/Detalle", dtHelp.Columns(1).ColumnName, "Descripción", dtHelp.Columns(0).ColumnName, "Id", "", "", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupedCaptureHelp: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "INTEGRADOR"
    ''' <summary>
    ''' Looks up columns by name: num_doc, clave and nombre. A missing name makes Columns(...)
    ''' return Nothing, and the ColumnName read then throws inside the Try. Reading ColumnName back
    ''' returns the table's actual spelling, because name lookup in a DataColumnCollection falls
    ''' back to a case-insensitive match.
    ''' </summary>
    Public Shared Sub Integrador_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleReport
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Integradores",
                dtHelp.Columns("num_doc").ColumnName, "Id",
                dtHelp.Columns("clave").ColumnName, "Clave",
                dtHelp.Columns("nombre").ColumnName, "Nombre", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns("nombre").ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns("num_doc").ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupedCaptureHelp: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "INTEGRADOR V2"
    ''' <summary>
    ''' Same three-column pattern as Integrador_Help over CLS_IntegratorConfig_BAL, but with the
    ''' names NUM_DOC, Key and Name. Tag gets the trimmed NUM_DOC and Text the trimmed Name.
    ''' </summary>
    Public Shared Sub IntegradorV2_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleReport
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text,
                                                            "Ayuda de Integradores",
                                                            dtHelp.Columns("NUM_DOC").ColumnName, "Id",
                                                            dtHelp.Columns("Key").ColumnName, "Clave",
                                                            dtHelp.Columns("Name").ColumnName, "Nombre", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns("Name").ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns("NUM_DOC").ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("IntegradorV2_Help: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "SEMAFORO"
    ''' <summary>
    ''' Positional version of the same pattern: column 0 is the key, column 1 is shown as Clave, and
    ''' column 2 is the name written to Text.
    ''' </summary>
    Public Shared Sub Semaphore_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SemaphoreConfigBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleReport
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Semaforo", dtHelp.Columns(0).ColumnName, "id", dtHelp.Columns(1).ColumnName, "Clave", dtHelp.Columns(2).ColumnName, "Nombre", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(2).ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupedCaptureHelp: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "ARBOL"

    ''' <summary>
    ''' Uses the named columns num_doc as key and title as display text from
    ''' CLS_BookTreeStructCfg.GetSimpleReport; GetHelp maps ARBOL here.
    ''' </summary>
    Public Shared Sub Arbol_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
            Dim dtHelp As DataTable = balIntegrador.GetSimpleReport
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Árbol Jerárquico", dtHelp.Columns("num_doc").ColumnName, "Id", dtHelp.Columns("title").ColumnName, "Nombre", "", "", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns("title").ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns("num_doc").ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupedCaptureHelp: {0}", ex.Message))
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Routes an element-type code to one pick routine using exact string equality, so a code in
    ''' different case or with spaces falls through to the generic file dialog. Several codes share
    ''' a target: BOOK, CALCS and DELREC all go to BookHelp; TABLERO and TAB_EX go to DashBoardHelp;
    ''' REF_WS and MOD_WS go to WorkspaceHelp.
    ''' </summary>
    Public Shared Sub GetHelp(ByVal sender As Object, ByVal ElementType As String)
        Try

            If ElementType = "BOOK" Then
                BookHelp(sender)
            ElseIf ElementType = "TABLA" Then
                BookViewHelp(sender)
            ElseIf ElementType = "REPORTE" Then
                ReportHelp(sender)
            ElseIf ElementType = "VISTA" Then
                ViewHelp(sender)
            ElseIf ElementType = "TABLERO" Then
                DashBoardHelp(sender)
            ElseIf ElementType = "TAB_EX" Then
                DashBoardHelp(sender)
            ElseIf ElementType = "WEB" Then
            ElseIf ElementType = "IMPORTAR" Then

                ' Reached only for IMPORTAR. The WEB branch just above is empty, so WEB leaves
                ' sender untouched instead of reaching the file dialog at the end.
                TemplateHelp(sender)

            ElseIf ElementType = "REF_WS" Then
                WorkspaceHelp(sender)
            ElseIf ElementType = "MOD_WS" Then
                WorkspaceHelp(sender)
            ElseIf ElementType = "LISTA" Then
                TaskListHelp(sender)
            ElseIf ElementType = "CALCS" Then
                BookHelp(sender)
            ElseIf ElementType = "DELREC" Then
                BookHelp(sender)
            ElseIf ElementType = "ACT_BV" Then
                VirtualBookHelp(sender)
            ElseIf ElementType = "SUBSET" Then
                SubSetHelp(sender)
            ElseIf ElementType = "OLAPCUBE" Then
                OLAPCubeHelp(sender)
            ElseIf ElementType = "CAPTURA" Then
                GroupedCaptureHelp(sender)
            ElseIf ElementType = "INTEGRADOR" Then
                Integrador_Help(sender)
            ElseIf ElementType = "INTEGRADOR_V2" Then
                IntegradorV2_Help(sender)
            ElseIf ElementType = "SEMAFORO" Then
                Semaphore_Help(sender)
            ElseIf ElementType = "ARBOL" Then
                Arbol_Help(sender)
            ElseIf ElementType = "PROC" Then
                Procedures_Help(sender)
            ElseIf ElementType = "PROCESO" Then
                Process_Help(sender)
            ElseIf ElementType = "MENUVISUAL" Then
                MenuVisual_Help(sender)
            ElseIf ElementType = "CICLOFIRMAS" Then
                CicloFirmas_Help(sender)
            ElseIf ElementType = "DASHBOARD" Then
                Dashboard_Help(sender)
            ElseIf ElementType = "EXE" Then
                ' Text and Tag both receive the same path string, because Tag is copied from Text
                ' after the dialog returns.
                sender.Text = CLS_FileAccess.PerformOpenFileDialog("Selecciona un ejecutable", "Ejecutables (*.exe)|*.exe", ".exe")
                sender.Tag = sender.Text
            ElseIf ElementType = "CTRLCALENDARIO" Then
                ControlCalendario_Help(sender)
            Else
                ' Every unmatched code, including an empty one, opens an any-file dialog and
                ' stores the returned path in both Text and Tag.
                sender.Text = CLS_FileAccess.PerformOpenFileDialog("Selecciona un archivo", "Todos los archivos(*.*)|*.*", "")
                sender.Tag = sender.Text
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("GetHelp: {0}", ex.Message))
        End Try
    End Sub

#Region "PROCEDIMIENTOS"
    ''' <summary>
    ''' Uses ayudaF4_, the form with fewer column pairs, and writes untrimmed strings to Text and
    ''' Tag.
    ''' </summary>
    Public Shared Sub Procedures_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4_(dtHelp, sender.Text, "Ayuda de Procedimientos", dtHelp.Columns(0).ColumnName, "Id", dtHelp.Columns(1).ColumnName, "Procedimiento", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Procedures_Help: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same CLS_ProceduresDbBAL table as Procedures_Help and differs only in title and
    ''' caption, so PROC and PROCESO list the same rows.
    ''' </summary>
    Public Shared Sub Process_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4_(dtHelp, sender.Text, "Ayuda de Procesos", dtHelp.Columns(0).ColumnName, "Id", dtHelp.Columns(1).ColumnName, "Proceso", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Process_Help: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Same ayudaF4_ pattern over CLS_MenuVisualBAL, reached with MENUVISUAL, with untrimmed string
    ''' results.
    ''' </summary>
    Public Shared Sub MenuVisual_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MenuVisualBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4_(dtHelp, sender.Text, "Ayuda de Menus Visuales", dtHelp.Columns(0).ColumnName, "Id", dtHelp.Columns(1).ColumnName, "Menu Visual", "", "")
            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("MenuVisual_Help: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Shows three columns from CLS_CicloDeFirmasBAL with an empty filter. Tag gets column 0 and
    ''' Text gets column 1, captioned Clave, both untrimmed. The table must have at least three
    ''' columns.
    ''' </summary>
    Public Shared Sub CicloFirmas_Help(ByVal sender As Object)
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, "", "Ayuda de Procesos", dtHelp.Columns(0).ColumnName, "NUM_DOC", dtHelp.Columns(1).ColumnName, "Clave", dtHelp.Columns(2).ColumnName, "Nombre", "", "")
            If Not drSelected Is Nothing Then
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CicloFirmas_Help: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "CONTROL DE CALENDARIOS"
    Public Shared Sub ControlCalendario_Help(ByVal sender As Object)

        Try

            Dim balSchedule As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_eSchedulesConfig_BAL
            Dim dtHelp As DataTable = balSchedule.GetSimpleHelpTable
            ' Looks up NUM_DOC, CODE and NAME by name, so a table lacking any of them fails inside
            ' the Try. Tag gets the trimmed NUM_DOC and Text the trimmed NAME.
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, sender.Text, "Ayuda de Calendarios", dtHelp.Columns("NUM_DOC").ColumnName, "Id", dtHelp.Columns("CODE").ColumnName, "Clave", dtHelp.Columns("NAME").ColumnName, "Nombre", "", "")

            If Not drSelected Is Nothing Then
                sender.Text = drSelected(dtHelp.Columns("NAME").ColumnName).ToString.Trim
                sender.Tag = drSelected(dtHelp.Columns("NUM_DOC").ColumnName).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ControlCalendario_Help: {0}", ex.Message))
        End Try

    End Sub

#End Region

#Region "CONTROL DE DASHBOARDS"
    Public Shared Sub Dashboard_Help(ByVal sender As Object)
        ' Reads InternalBooks.CLS_DashboardBAL with an empty filter and writes untrimmed strings.
        ' Tag comes from column 0 and Text from column 1.
        Try
            Dim balIntegrador As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL
            Dim dtHelp As DataTable = balIntegrador.GetSimpleHelpTable
            Dim drSelected As DataRow = Funciones.ayudaF4x_(dtHelp, "", "Ayuda de Dashboards", dtHelp.Columns(0).ColumnName, "num_doc", dtHelp.Columns(1).ColumnName, "name", "", "", "", "")
            If Not drSelected Is Nothing Then
                sender.Tag = drSelected(dtHelp.Columns(0).ColumnName).ToString
                sender.Text = drSelected(dtHelp.Columns(1).ColumnName).ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Dashboard_Help: {0}", ex.Message))
        End Try
    End Sub
#End Region


#Region "CxC"
    ''' <summary>
    ''' A generic picker that returns a DataRowView rather than a DataRow, and passes btnFactura
    ''' through to its xEBA230020 form. It copies dt into a table whose columns are all String, sets
    ''' up to six column/caption pairs, shows the form modally and returns its SelectedRow. A
    ''' Nothing or empty dt shows a message and returns Nothing.
    ''' </summary>
    Public Shared Function ayudaF4x__CxC(ByVal dt As DataTable, ByVal Filtro As String, ByVal Titulo As String, ByVal btnFactura As Boolean,
                             ByVal Campo1 As String, ByVal Titulo1 As String,
                             Optional ByVal Campo2 As String = "", Optional ByVal Titulo2 As String = "",
                             Optional ByVal Campo3 As String = "", Optional ByVal Titulo3 As String = "",
                             Optional ByVal Campo4 As String = "", Optional ByVal Titulo4 As String = "",
                             Optional ByVal Campo5 As String = "", Optional ByVal Titulo5 As String = "",
                             Optional ByVal Campo6 As String = "", Optional ByVal Titulo6 As String = "") As DataRowView
        Dim frmAyuda As WinForms.eBook.Forms.xEBA230020
        Dim drvSelected As DataRowView = Nothing
        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Clone copies only the schema. DataType can only be changed while a column
                    ' holds no data, so the conversion has to happen on the empty clone before any
                    ' rows are imported.
                    Dim dta As DataTable = dt.Clone
                    For Each dtColumn As DataColumn In dta.Columns
                        ' Every non-string column is retyped to String, so an Int32 value of 42
                        ' arrives in the form as "42".
                        If Not dtColumn.DataType.Equals(Type.GetType("System.String")) Then
                            dtColumn.DataType = Type.GetType("System.String")
                        End If
                    Next
                    ' ImportRow copies each row into the retyped columns, converting each value to
                    ' text and keeping the row's state.
                    For Each item As DataRow In dt.Rows
                        dta.ImportRow(item)
                    Next
                    frmAyuda = New WinForms.eBook.Forms.xEBA230020
                    ' All properties are assigned before ShowDialog, so the form has its data,
                    ' filter, captions and column mapping before it opens.
                    frmAyuda.DataSource = dta
                    frmAyuda.Filtro = Filtro
                    frmAyuda.Caption = Titulo
                    frmAyuda.Campo1 = Campo1
                    frmAyuda.Campo2 = Campo2
                    frmAyuda.Campo3 = Campo3
                    frmAyuda.Campo4 = Campo4
                    frmAyuda.Campo5 = Campo5
                    frmAyuda.Campo6 = Campo6
                    frmAyuda.Titulo1 = Titulo1
                    frmAyuda.Titulo2 = Titulo2
                    frmAyuda.Titulo3 = Titulo3
                    frmAyuda.Titulo4 = Titulo4
                    frmAyuda.Titulo5 = Titulo5
                    frmAyuda.Titulo6 = Titulo6
                    frmAyuda.btnFactura = btnFactura
                    ' ShowDialog blocks until the form closes. SelectedRow is read only after
                    ' that, and the form is then disposed explicitly.
                    frmAyuda.ShowDialog()
                    drvSelected = frmAyuda.SelectedRow
                    frmAyuda.Dispose()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' A Nothing table and a zero-row table get the same message and leave drvSelected
                ' as Nothing.
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' The only Return sits inside the Try. After a caught exception the function ends
            ' without one and returns Nothing, the default for a reference type.
            Return drvSelected
        Catch ex As Exception
            MessageBox.Show("ayudaF4x__CxC: " + ex.Message)
        End Try
    End Function
#End Region


End Class
End Namespace
