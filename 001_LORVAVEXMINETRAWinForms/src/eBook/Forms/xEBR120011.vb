' Backs a report-editing wizard that reloads a saved report definition and lets the user build
' filters over book fields. LoadReportConfiguration fetches the report through CLS_ReportBAL and
' fills the name, description and query editors. It then rebuilds the chosen master and
' complementary books, either from a legacy "@BQM=/@BQC=" code string or from an XML configuration
' read into ReportDataSet1. Both paths pass book ids to LoadMasterBook and LoadComplementaryBook,
' which move rows from the book selector into the two tree lists. LoadBooksForFilterSelection
' creates one field panel per book and restores saved filter controls, while FilterFieldSelected
' and FilterFieldDoubleClick add new filters through AddFilter, which shares the FilterId counter
' used to name them. VerifyServerBook is a wizard-page check that an external book's server is
' linked before the user continues.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.IO
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms

Partial Public Class xEBR120011

    Friend WithEvents ReportNameTextEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Typed dataset that receives the XML configuration; LoadBooksForFilterSelection reads its
    ''' saved field panels and saved filters from it.
    ''' </summary>
    Friend WithEvents ReportDataSet1 As eBook.Reports.ReportsDataSet
    Friend WithEvents SelectBookXtraUserControl1 As Controls.SelectBookXtraUserControl
    Friend WithEvents BuildFiltersXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BuildFiltersXtraUserControl
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Set from the report's ActualizarPorChk flag when the report is loaded.
    ''' </summary>
    Friend WithEvents ActualizarPorChkCheckEdit As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Layout row holding that check box; made visible only for Administrativo and SoloEdicio
    ''' reports.
    ''' </summary>
    Friend WithEvents ActualizarXChkLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

#Region "Privates..."
    ''' <summary>
    ''' Created anew on each LoadReportConfiguration call.
    ''' </summary>
    Private m_ReportBAL As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
    Private FilterId As Integer
    Private SQLStatement As String
    ''' <summary>
    ''' Raw configuration text of the loaded report, kept as it was read from the report record.
    ''' </summary>
    Private XmlConfiguration As String
#End Region

#Region "Methods..."

#Region "Private Methods..."

    ''' <summary>
    ''' Returns True when the book's server matches the system server or is, or becomes, a linked
    ''' server; otherwise it marks the wizard page invalid through e and returns False. Each server
    ''' name is the first ';'-separated segment with a lowercase "server=" prefix removed, so
    ''' "server=SRV2;database=Libros" gives "SRV2", and the comparison with the system server
    ''' ignores case. bookName and isMaster only shape the prompt text.
    ''' </summary>
    Private Function VerifyServerBook(ByVal bookName As String, ByVal isMaster As Boolean, ByVal externalConnectionString As String, ByRef e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) As Boolean
        Try
            'si es un libro externo, averiguar si el servidor del libro se encuentra vinculado, si no es así, vincularlo
            Dim serverName As String = PROCNASA.GLOBAL.CONFIG.SystemConnectionString.Split(CChar(";"))(0).Replace("server=", "")
            Dim externalBookServer As String = externalConnectionString.Split(CChar(";"))(0).Replace("server=", "")
            Dim isTheSameServer As Boolean = String.Equals(serverName, externalBookServer, StringComparison.InvariantCultureIgnoreCase)

            ' Only a different server needs linking; a book on the system server goes straight to
            ' True.
            If isTheSameServer = False Then
                Dim serverIsLinked = PROCNASA.DataAccess.SqlHelper.IsLinkedServer(externalBookServer, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If serverIsLinked = False Then
                    ' The user chooses whether to attempt the link; declining fails validation
                    ' with a message saying that linking is required.
                    Dim ask As MsgBoxResult = MessageBox.Show($"El Book {IIf(isMaster = True, "Maestro", "Complementario")} selecionado '{bookName}' se encuentra en el servidor '{externalBookServer}' el cual no esta vinculado, para poder hacer uso de este Book es necesario vinvular el servidor. ¿Intentar vincular el servidor externo?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If ask = MsgBoxResult.Yes Then
                        Dim vinculado As Boolean = PROCNASA.DataAccess.SqlHelper.AddLinkedServer(externalConnectionString, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                        If vinculado Then
                            MessageBox.Show($"El servidor '{externalBookServer}' se a vinculado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ' Setting e.Valid to False keeps the wizard on the current page and
                            ' reports ErrorText to the user.
                            e.Valid = False
                            e.ErrorIconType = MessageBoxIcon.Information
                            e.ErrorText = $"Ocurrió un error al tratar de vincular el servidor '{externalBookServer}', comunicarse con su área de sistemas."
                            Return False
                        End If
                    Else
                        e.Valid = False
                        e.ErrorIconType = MessageBoxIcon.Information
                        e.ErrorText = $"Es necesario vincular el servidor '{externalBookServer}' para poder continuar."
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("")
        End Try
    End Function

    ''' <summary>
    ''' ItemCheck handler for a book field list. It acts only when the sender is a
    ''' BookFieldsXtraUserControl and the item is being checked. The row must have a description, a
    ''' section type in column 1, a numeric value in column 2, a field name in column 3 and a field
    ''' type in column 4; incomplete rows are ignored silently. For FECHA or NUMERO fields, matched
    ''' case-insensitively, the user may ask for a range, which adds two filters on the same field
    ''' with "&gt;=" and "&lt;="; any other type gets one filter.
    ''' </summary>
    Private Sub FilterFieldSelected(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
        Try
            ' The type comparison is exact, so a control derived from BookFieldsXtraUserControl
            ' would not match.
            If GetType(BookFieldsXtraUserControl).Equals(sender.GetType) Then
                Dim ListViewItem As ListViewItem = CType(sender, BookFieldsXtraUserControl).lsvCampos.Items(e.Index)
                ' e.NewValue is the state the item is about to take, so unchecking a field does
                ' nothing here and its filters stay in place.
                If e.NewValue = CheckState.Checked Then
                    If Not String.IsNullOrEmpty(ListViewItem.Text) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(1).Text.Trim) AndAlso IsNumeric(ListViewItem.SubItems(2).Text.Trim) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(3).Text.Trim) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(4).Text.Trim) Then
                        If String.Compare(ListViewItem.SubItems(4).Text.Trim, "FECHA", True) = 0 Then
                            If MessageBox.Show("¿Desea agregar un rango de fechas?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' Each AddFilter call names its control from FilterId and then
                                ' increments it; with FilterId at 3, the lower bound becomes
                                ' @FTRO3 and the upper bound @FTRO4.
                                Dim BuildFilterXtraUserControl As BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                                BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = ">="
                                BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                                BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = "<="
                            Else
                                AddFilter(sender, ListViewItem)
                            End If
                        ElseIf String.Compare(ListViewItem.SubItems(4).Text.Trim, "NUMERO", True) = 0 Then
                            If MessageBox.Show("¿Desea agregar un rango?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                Dim BuildFilterXtraUserControl As BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                                BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = ">="
                                BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                                BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = "<="
                            Else
                                AddFilter(sender, ListViewItem)
                            End If
                        Else
                            AddFilter(sender, ListViewItem)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' TargetSite names the method where the exception was raised, which may be deeper than
            ' this handler.
            MessageBox.Show("FilterFieldSelected(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same validation and range prompt as FilterFieldSelected, but triggered by a double click on
    ''' the item at index. It therefore adds filters whatever the item's check state, and repeated
    ''' double clicks add the same field again each time.
    ''' </summary>
    Private Sub FilterFieldDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        Try
            If GetType(BookFieldsXtraUserControl).Equals(sender.GetType) Then
                Dim ListViewItem As ListViewItem = CType(sender, BookFieldsXtraUserControl).lsvCampos.Items(index)
                If Not String.IsNullOrEmpty(ListViewItem.Text) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(1).Text.Trim) AndAlso IsNumeric(ListViewItem.SubItems(2).Text.Trim) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(3).Text.Trim) AndAlso Not String.IsNullOrEmpty(ListViewItem.SubItems(4).Text.Trim) Then
                    If String.Compare(ListViewItem.SubItems(4).Text.Trim, "FECHA", True) = 0 Then
                        If MessageBox.Show("¿Desea agregar un rango de fechas?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim BuildFilterXtraUserControl As BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                            BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = ">="
                            BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                            BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = "<="
                        Else
                            AddFilter(sender, ListViewItem)
                        End If
                    ElseIf String.Compare(ListViewItem.SubItems(4).Text.Trim, "NUMERO", True) = 0 Then
                        If MessageBox.Show("¿Desea agregar un rango?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim BuildFilterXtraUserControl As BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                            BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = ">="
                            BuildFilterXtraUserControl = AddFilter(sender, ListViewItem)
                            BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = "<="
                        Else
                            AddFilter(sender, ListViewItem)
                        End If
                    Else
                        AddFilter(sender, ListViewItem)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("FilterFieldDoubleClick(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one filter control from a book field list row and places it in the filter container
    ''' of BuildFiltersXtraUserControl1. The item text is the description, column 1 the section
    ''' type, column 3 the field name and column 4 the field type. The book name comes from the
    ''' panel's group caption, and the external-book settings are copied from the panel. The control
    ''' is returned so callers can set its operator afterwards.
    ''' </summary>
    Private Function AddFilter(ByVal BookFieldsControl As BookFieldsXtraUserControl, ByVal ListViewItem As ListViewItem) As BuildFilterXtraUserControl
        'CREA EL CONTROL DE DE CAMPO Y LO AGREGA A LA COLECCION
        Dim BuildFilterXtraUserControl As New BuildFilterXtraUserControl With {
            .BookName = BookFieldsControl.GroupControl1.Text,
            .FieldName = ListViewItem.SubItems(3).Text.Trim,
            .FieldDescription = ListViewItem.Text.Trim,
            .SectionType = ListViewItem.SubItems(1).Text.Trim,
            .FieldType = ListViewItem.SubItems(4).Text.Trim,
            .HelpTableName = BookFieldsControl.HeaderTableName,
            .FilterName = String.Format("@FTRO{0}", FilterId),
            .DisplayAskCheckEdit = True,
            .ShowRemoveControlButton = True,
            .IsExternalBook = BookFieldsControl.IsExternalBook,
            .DbNameByExternalBook = BookFieldsControl.DbNameByExternalBook
        }
        BuildFilterXtraUserControl.AddControl(BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl)
        ' Advancing after every add gives the next control the next @FTRO suffix.
        FilterId += 1
        Return BuildFilterXtraUserControl
    End Function

    ''' <summary>
    ''' Loads the report identified by ReportId into the editors. Returns True only when a report
    ''' with a non-empty name is found. A missing report, an empty name or an exception all end with
    ''' False: a missing report shows no message, and the other two show a message box first.
    ''' </summary>
    Private Function LoadReportConfiguration() As Boolean
        Try
            'intanciar al gestor de informacion 
            m_ReportBAL = New CLS_ReportBAL
            'intanciar al objeto ReportInfo con la consulta a la base de datoss
            ReportInfo = m_ReportBAL.GetReport(ReportId)
            'comprobar de que se haya podido encontrar el reporte
            If ReportInfo IsNot Nothing Then
                With ReportInfo
                    If Not String.IsNullOrEmpty(.Name) Then
                        ' Stored SQL keeps single quotes as '#', so each '#' is turned back into a
                        ' quote; a stored WHERE x = #A# is shown as WHERE x = 'A'.
                        QueryMemoEdit.Text = Replace(.SQLStatement, "#", "'")
                        ReportNameTextEdit.Text = .Name
                        DescriptionTextEdit.Text = .Description
                        ' The name box becomes read-only once an existing report is loaded.
                        ReportNameTextEdit.Properties.ReadOnly = True
                        XmlConfiguration = .Configuration
                        If Not String.IsNullOrEmpty(.Configuration) Then
                            ' An "@BQM=" marker anywhere in the configuration selects the legacy
                            ' semicolon code format; anything else is treated as XML for
                            ' ReportDataSet1.
                            If InStr(.Configuration, "@BQM=") > 0 Then
                                RebuildReportOldWay(.Configuration)
                            Else
                                LoadReportDataset(.Configuration)
                            End If
                        End If
                        ActualizarPorChkCheckEdit.EditValue = .ActualizarPorChk
                        ' For other report types the row's visibility is left as the designer set
                        ' it.
                        If .ReportType = CLS_ReportInfo.eReportType.Administrativo OrElse .ReportType = CLS_ReportInfo.eReportType.SoloEdicio Then
                            ActualizarXChkLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        End If
                        Return True
                    Else
                        MessageBox.Show("No encuentro la información del reporte", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función cargaConfiguracionReporte(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "Protected Methods..."

    ''' <summary>
    ''' ReportDataSet1 is filled with ReadXml from a file, so the configuration text is written to
    ''' Temp\&lt;report name&gt;.xml under the current directory, read back, and the file is
    ''' deleted. The master book id from the first General row and then each complementary book id
    ''' are loaded into the tree lists. Any exception is swallowed, and the function then ends with
    ''' its default False.
    ''' </summary>
    Public Function LoadReportDataset(ByVal ConfigurationString As String) As Boolean
        Try
            ' The path is relative to Environment.CurrentDirectory, so it follows the process
            ' working directory rather than the executable's folder.
            Dim tempDir = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
            If Not IO.Directory.Exists(tempDir) Then
                IO.Directory.CreateDirectory(tempDir)
            End If
            Dim ConfigurationFileName = IO.Path.Combine(tempDir, $"{ReportInfo.Name}.xml")
            ' An earlier file for a report with the same name is removed before writing.
            If IO.File.Exists(ConfigurationFileName) Then
                IO.File.Delete(ConfigurationFileName)
            End If
            PROCNASA.BusinessLayer.CLS_Xml.WriteXMLString(ConfigurationFileName, ConfigurationString)
            ReportDataSet1.ReadXml(ConfigurationFileName)
            If ReportDataSet1 IsNot Nothing Then
                'libro maestro
                If ReportDataSet1.General IsNot Nothing AndAlso ReportDataSet1.General.Rows.Count > 0 Then
                    ' Only the first General row is read; it carries the master book id.
                    Dim GeneralRow As eBook.Reports.ReportsDataSet.GeneralRow = ReportDataSet1.General.Rows(0)
                    LoadMasterBook(GeneralRow.MasterBookId)
                End If
                'libros complementarios
                If ReportDataSet1.ComplementaryBooks IsNot Nothing AndAlso ReportDataSet1.ComplementaryBooks.Rows.Count > 0 Then
                    For Each ComplementaryBooksRow As eBook.Reports.ReportsDataSet.ComplementaryBooksRow In ReportDataSet1.ComplementaryBooks.Rows
                        LoadComplementaryBook(ComplementaryBooksRow.BookId)
                    Next
                End If
            End If
            ' Reached only after a successful load; when an exception occurs, this delete is
            ' skipped.
            IO.File.Delete(ConfigurationFileName)
            Return True
        Catch ex As Exception

        End Try

    End Function

    Private Sub RebuildReportOldWay(ByVal ReportConfiguration As String)
        Dim ConfigCodes() As String = Split(ReportConfiguration, ";")
        If ConfigCodes.Length > 0 Then
            For Each ConfigCode In ConfigCodes
                If ConfigCode IsNot Nothing AndAlso ConfigCode.Trim <> String.Empty Then
                    If InStr(ConfigCode.Trim, "@BQM=") > 0 AndAlso ConfigCode.Length > 5 AndAlso Mid(ConfigCode, 6).Trim <> String.Empty AndAlso IsNumeric(Mid(ConfigCode, 6)) Then
                        LoadMasterBook(CType(Mid(ConfigCode, 6), Integer))
                    ElseIf InStr(ConfigCode.Trim, "@BQC=") > 0 AndAlso ConfigCode.Length > 5 AndAlso Mid(ConfigCode, 6).Trim <> String.Empty Then
                        Dim ReportComplementaryBooks() As String = Split(Mid(ConfigCode, 6), ",")
                        If ReportComplementaryBooks.Length > 0 Then
                            For Each ReportComplementaryBook In ReportComplementaryBooks
                                If ReportComplementaryBook IsNot Nothing AndAlso ReportComplementaryBook.Trim <> String.Empty AndAlso IsNumeric(ReportComplementaryBook) Then
                                    LoadComplementaryBook(CType(ReportComplementaryBook, Integer))
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Looks the book up by cve_bloq in the selector's full table and copies the first match into
    ''' the master tree's DataTable. It then passes the id from that row's first column to the
    ''' selector's DeleteShowingBook. When there is no match, nothing changes. The Boolean result is
    ''' never assigned, and the callers shown ignore it.
    ''' </summary>
    Private Function LoadMasterBook(ByVal BookId As Integer) As Boolean
        Dim DataRows() As DataRow = SelectBookXtraUserControl1.OriginalDatatable.Select(String.Format("{0} = {1}", "cve_bloq", BookId), "", DataViewRowState.CurrentRows)
        If DataRows IsNot Nothing AndAlso DataRows.Length > 0 Then
            Dim DrMaster As DataRow = DataRows(0)
            Dim DtMaster As DataTable = MasterBookTreeList.DataSource
            ' ImportRow copies the row with its values into the tree's table; the row itself stays
            ' in OriginalDatatable.
            DtMaster.ImportRow(DrMaster)
            MasterBookTreeList.RefreshDataSource()
            SelectBookXtraUserControl1.DeleteShowingBook(CType(DrMaster.Item(DrMaster.Table.Columns(0).ColumnName), Integer))
            MasterBookTreeList.BestFitColumns()
            ' DoEvents lets the screen repaint between books when several are loaded one after
            ' another.
            Application.DoEvents()
        End If
    End Function

    ''' <summary>
    ''' Same lookup and move as LoadMasterBook but into ComplementaryTreeList. Reassigning the same
    ''' DataTable as DataSource is used in place of RefreshDataSource, and DoEvents runs before the
    ''' book is removed from the selector.
    ''' </summary>
    Private Function LoadComplementaryBook(ByVal BookId As Integer) As Boolean
        Dim DataRows() As DataRow = SelectBookXtraUserControl1.OriginalDatatable.Select(String.Format("{0} = {1}", "cve_bloq", BookId), "", DataViewRowState.CurrentRows)
        If DataRows IsNot Nothing AndAlso DataRows.Length > 0 Then
            Dim drComplementary As DataRow = DataRows(0)
            Dim dtComplementary As DataTable = ComplementaryTreeList.DataSource
            dtComplementary.ImportRow(drComplementary)
            ComplementaryTreeList.DataSource = dtComplementary
            Application.DoEvents()
            SelectBookXtraUserControl1.DeleteShowingBook(CType(drComplementary.Item(drComplementary.Table.Columns(0).ColumnName), Integer))
            ComplementaryTreeList.BestFitColumns()
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the filter page. It clears the field panels and creates one panel per selected book
    ''' through CreateBookFieldsXtraUserControl, master first and then each complementary book in
    ''' table order. When the saved XML held field panels, it also recreates every saved filter
    ''' control with its stored values. Without saved panels, only the book panels are created.
    ''' </summary>
    Private Sub LoadBooksForFilterSelection()
        Me.FilterSplitContainerControl.Panel1.Controls.Clear()
        Dim masterBooks As New List(Of Integer)
        Dim complementaryBooks As New List(Of Integer)
        Dim masterBookIndex As Integer = 0
        Dim complementaryBookIndex As Integer = 0

        ' masterBooks collects the BookId of every saved panel, master and complementary alike.
        If ReportDataSet1.BookFieldsXtraUserControl IsNot Nothing AndAlso ReportDataSet1.BookFieldsXtraUserControl.Rows.Count > 0 Then
            For Each BookFieldsXtraUserControlRow As eBook.Reports.ReportsDataSet.BookFieldsXtraUserControlRow In ReportDataSet1.BookFieldsXtraUserControl.Rows
                masterBooks.Add(BookFieldsXtraUserControlRow.BookId)
            Next

            ' Each book that gets a panel is removed from masterBooks, so after both loops the
            ' list holds only saved books that are no longer in either tree.
            If masterBooks.Contains(MasterBookId) Then
                masterBookIndex = masterBooks.IndexOf(MasterBookId)
                CreateBookFieldsXtraUserControl(MasterBookId, True, False)
                masterBooks.RemoveAt(masterBookIndex)
            Else
                ' In this branch the master panel is created even when the master book was not
                ' among the saved panels.
                CreateBookFieldsXtraUserControl(MasterBookId, True, False)
            End If

            If ComplementaryTreeList.Nodes.FirstNode IsNot Nothing Then
                Dim dt As DataTable = ComplementaryTreeList.DataSource
                Dim rows() As DataRow = dt.Select("", "", DataViewRowState.CurrentRows)
                For Each item As DataRow In rows
                    ' The first column of the complementary table holds the book id.
                    complementaryBooks.Add(item(0))
                Next
                For Each Book As Integer In complementaryBooks
                    If masterBooks.Contains(Book) Then
                        complementaryBookIndex = masterBooks.IndexOf(Book)
                        CreateBookFieldsXtraUserControl(Book, False, False)
                        masterBooks.RemoveAt(complementaryBookIndex)
                    Else
                        CreateBookFieldsXtraUserControl(Book, False, False)
                    End If
                Next
            End If

            ' Existing filter controls are cleared before the restore, so a second call does not
            ' duplicate them.
            Me.BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl.Controls.Clear()
            If ReportDataSet1.BuildFilterXtraUserControl IsNot Nothing AndAlso ReportDataSet1.BuildFilterXtraUserControl.Rows.Count > 0 Then
                Dim BuildFilterXtraUserControlRow As eBook.Reports.ReportsDataSet.BuildFilterXtraUserControlRow =
                    ReportDataSet1.BuildFilterXtraUserControl.NewBuildFilterXtraUserControlRow
                ' Each saved row becomes a new filter control that keeps its saved FilterName
                ' instead of taking a new @FTRO number.
                For Each BuildFilterXtraUserControlRow In ReportDataSet1.BuildFilterXtraUserControl.Rows
                    Dim BuildFilterXtraUserControl As New BuildFilterXtraUserControl With {
                        .BookName = BuildFilterXtraUserControlRow.BookName,
                        .FieldName = BuildFilterXtraUserControlRow.FieldName,
                        .FieldDescription = BuildFilterXtraUserControlRow.FieldDescription,
                        .SectionType = BuildFilterXtraUserControlRow.SectionType,
                        .FieldType = BuildFilterXtraUserControlRow.FieldType,
                        .HelpTableName = BuildFilterXtraUserControlRow.HelpTableName,
                        .FilterName = BuildFilterXtraUserControlRow.FilterName,
                        .DisplayAskCheckEdit = True,
                        .ShowRemoveControlButton = True
                    }
                    BuildFilterXtraUserControl.AddControl(Me.BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl)
                    With BuildFilterXtraUserControlRow
                        ' Each value is applied only when it was saved; otherwise the control
                        ' keeps its default.
                        If Not String.IsNullOrEmpty(.EnvironmentVariablesComboBoxEdit) Then
                            BuildFilterXtraUserControl.EnvironmentVariablesComboBoxEdit.Text = .EnvironmentVariablesComboBoxEdit
                        End If
                        If Not String.IsNullOrEmpty(.FieldNameTextEdit) Then
                            BuildFilterXtraUserControl.FieldNameTextEdit.Text = .FieldNameTextEdit
                        End If
                        If Not String.IsNullOrEmpty(.FilterUnionComboBoxEdit) Then
                            BuildFilterXtraUserControl.FilterUnionComboBoxEdit.Text = .FilterUnionComboBoxEdit
                        End If
                        If Not String.IsNullOrEmpty(.FilterValueDateEdit) Then
                            BuildFilterXtraUserControl.FilterValueDateEdit.EditValue = .FilterValueDateEdit
                        End If
                        If Not String.IsNullOrEmpty(.FilterValueTextEdit) Then
                            BuildFilterXtraUserControl.FilterValueTextEdit.Text = .FilterValueTextEdit
                        End If
                        ' Columns 2, 4, 16 and 17 are tested by position for DBNull before the
                        ' typed properties are read, because a typed DataRow property throws on a
                        ' null value.
                        If Not IsDBNull(BuildFilterXtraUserControlRow.Item(2)) Then
                            BuildFilterXtraUserControl.OperatorLookUpEdit.EditValue = .OperatorLookUpEdit
                        End If
                        If Not IsDBNull(BuildFilterXtraUserControlRow.Item(4)) Then
                            BuildFilterXtraUserControl.AskFilterCheckEdit.Checked = .AskFilterCheckEdit
                        End If
                        If Not IsDBNull(BuildFilterXtraUserControlRow.Item(16)) Then
                            BuildFilterXtraUserControl.ObligatorioCheckEdit.Checked = .ObligatorioChekEdit
                        End If
                        If Not IsDBNull(BuildFilterXtraUserControlRow.Item(17)) Then
                            BuildFilterXtraUserControl.ReadOnlyCheckEdit.Checked = .SoloLecturaChekEdit
                        End If
                    End With
                    ' FilterId advances once per restored filter, so filters added later through
                    ' AddFilter continue the count.
                    FilterId += 1
                Next
            End If
        Else
            ' Without saved panels, each tree adds panels only when it has at least one node.
            If MasterBookTreeList.Nodes.FirstNode IsNot Nothing Then
                CreateBookFieldsXtraUserControl(MasterBookId, True, False)
            End If
            If ComplementaryTreeList.Nodes.FirstNode IsNot Nothing Then
                Dim dt As DataTable = ComplementaryTreeList.DataSource
                Dim rows() As DataRow = dt.Select("", "", DataViewRowState.CurrentRows)
                For Each item As DataRow In rows
                    ' The book id comes from the first column and is converted to Integer on
                    ' assignment.
                    Dim BookId As Integer = item(0)
                    CreateBookFieldsXtraUserControl(BookId, False, False)
                Next
            End If
        End If
    End Sub

#End Region

#End Region

End Class

End Namespace
