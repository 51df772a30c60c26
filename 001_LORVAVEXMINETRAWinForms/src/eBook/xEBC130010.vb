' Registers or updates an eBook book entry linked to a project. The user picks a project from a
' help grid and a book from a book help. ValidateForm resolves the project, its connection strings
' and the book id, and Save then builds a CLS_BookInfo from those values. When the form is built
' with an existing bookInfo, LoadData fills the controls from it and Save may overwrite that book.
' The fields Project, Connections, BookId and BookDescription carry state between the handlers,
' and bEnableEvents is cleared while a handler runs and restored in Finally.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.BasicHelps
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraEditors.Controls

Namespace eBOOK
Public Class xEBC130010

    ''' <summary>
    ''' Project list cache, loaded on first use by ValidateForm or by the project help and reused
    ''' after that.
    ''' </summary>
    Private Projects As List(Of CLS_ProjectInfo)
    Private Project As CLS_ProjectInfo
    Private projectId As Integer
    ''' <summary>
    ''' Connection strings of the selected project; the book help and Save both read
    ''' SystemConnectionString from here.
    ''' </summary>
    Private Connections As CLS_Config99
    ''' <summary>
    ''' Passed to the book help and written into the saved book's Description.
    ''' </summary>
    Private BookDescription As String
    ''' <summary>
    ''' A non-Nothing value puts the form in edit mode, which lets Save write a book whose name
    ''' already exists.
    ''' </summary>
    Public bookInfo As CLS_BookInfo
    ''' <summary>
    ''' Set by ValidateForm and used by Save to look up the header and detail table names.
    ''' </summary>
    Private BookId As Integer

    ''' <summary>
    ''' New entry: Project and Connections stay Nothing until the project help or validation sets them.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Edit constructor; LoadData runs after InitializeComponent because it writes into the
    ''' controls.
    ''' </summary>
    Public Sub New(bookInfo As CLS_BookInfo)

        MyBase.New()
        Me.InitializeComponent()
        Me.bookInfo = bookInfo
        LoadData()
    End Sub

    Private Sub Save()
        Try
            ' ValidateForm sets Project, Connections and BookId, which every following line
            ' depends on.
            If ValidateForm() Then
                Dim dal As New CLS_MAESTRA With {
                    .ConnectionString = Connections.SystemConnectionString
                    }
                Dim headerName As String = dal.GetHeaderTableName(BookId)
                Dim detailName As String = dal.GetDetailTableName(BookId)
                Dim oBook As CLS_BookInfo = New CLS_BookInfo
                With oBook
                    ' Project Id 7 with book text "VENTAS" gives "7_VENTAS"; LoadData splits this
                    ' prefix off again.
                    .Name = String.Format("{0}_{1}", Project.Id, BookButtonEdit.Text.Trim())
                    .sobrenombre = aliasTextEdit.Text
                    .Description = BookDescription
                    .TemplateId = 1 'Default Id
                    .InitialFolio = 1
                    ' Qualifies the table with the project's eBook database, giving a form such as
                    ' [db].[dbo].[table].
                    .HeaderTableName = $"[{Project.EbookDatabase}].[dbo].[{headerName}]"
                    .DetailTableName = $"[{Project.EbookDatabase}].[dbo].[{detailName}]"
                    .projectId = Project.Id
                    Dim blBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                    Dim bookExists As Boolean = blBook.ChkifBookExists(.Name)
                    If bookExists Then
                        .Id = blBook.GetId(.Name)

                    End If
                    ' New entry with an unused name saves; edit mode saves whether or not the name
                    ' exists; new entry with an existing name is rejected below.
                    If Not bookExists Or bookInfo IsNot Nothing Then
                        ' Folio is reset to 1 on every save, edits included.
                        .ActualFolio = 1
                        Dim savedBookId As Integer = blBook.Save(oBook)
                        If savedBookId > 0 Then
                            .Id = savedBookId
                            MessageBox.Show("Book actualizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' A successful save closes the form.
                            Me.Dispose()
                        Else
                            MessageBox.Show("Ocurrió un problema por lo cual el book no pudo grabarse.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show("El book seleccionado ya existe localmente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End With
            End If
        Catch ex As Exception
            ' Rewraps with the method name; the save button handler shows the message.
            Throw New Exception($"Save: {ex.Message}")
        End Try
    End Sub
    Private Function ValidateForm() As Boolean
        Try
            If String.IsNullOrWhiteSpace(ProjectButtonEdit.Text) Then
                MessageBox.Show("El campo Proyecto es obligatorio", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If Projects Is Nothing Then
                Projects = CLS_Projects_BAL.GetProjects()
            End If
            ' Matches on the trimmed ConfigurationName and takes the first hit, or Nothing when
            ' there is none.
            Project = (From x In Projects Where x.ConfigurationName = ProjectButtonEdit.Text.Trim()).ElementAtOrDefault(0)
            If Project Is Nothing Then
                MessageBox.Show("El Proyecto selecionado no existe.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' Connections is rebuilt here, so it follows the typed project even if the help chose
            ' another one earlier.
            Connections = New CLS_Project().GetConnectionStringsObject(Project)
            If String.IsNullOrWhiteSpace(BookButtonEdit.Text) Then
                MessageBox.Show("El campo Book es obligatorio", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            'check if book exists
            Dim bookDAL As New CoreFoundation.eBook.BusinessLayer.CLS_Book With {
                    .ConnectionString = Connections.SystemConnectionString
                    }
            ' The lookup uses the plain book text without the project prefix; a result of zero or
            ' less counts as not found.
            BookId = bookDAL.GetId(BookButtonEdit.Text.Trim())
            If BookId <= 0 Then
                MessageBox.Show("El Book selecionado no existe.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw New Exception($"ValidateForm: {ex.Message}")
        End Try
    End Function
    Private Sub LoadData()
        Try
            ' The project comes from the book's stored projectId, not from the control text.
            Project = CLS_Projects_BAL.GetProject(bookInfo.projectId)
            Dim blProject As New CLS_Project
            Connections = blProject.GetConnectionStringsObject(Project)
            aliasTextEdit.Text = bookInfo.sobrenombre
            ProjectButtonEdit.Text = Project.ConfigurationName
            ' With a count of 2 only the first underscore splits, so "7_VENTAS_X" yields
            ' "VENTAS_X"; a name with no underscore has no element 1, and the failure is rethrown
            ' as a LoadData error.
            BookButtonEdit.Text = bookInfo.Name.Split("_", 2, StringSplitOptions.RemoveEmptyEntries)(1)
            BookDescription = bookInfo.Description
        Catch ex As Exception
            Throw New Exception($"LoadData: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Load only sets the caption bar text; the data was already loaded in the constructor.
    ''' </summary>
    Private Sub xEBC130010_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not bEnableEvents Then
            Exit Sub
        End If
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Name
        Catch exL As Exception
            MessageBox.Show($"xEBC130010_Load: {exL.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ProjectButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ProjectButtonEdit.ButtonClick
        If Not bEnableEvents Then
            Exit Sub
        End If
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            If Projects Is Nothing Then
                Projects = CLS_Projects_BAL.GetProjects()
            End If
            ' With no projects the handler exits, and Finally still restores the flag and cursor.
            If Projects Is Nothing OrElse Not Projects.Any() Then
                Exit Sub
            End If
            ' Builds an Id/Proyecto table for ayudaF4x_; the current project id is passed along,
            ' or 0 when no project is selected.
            Dim dtProjects As New DataTable
            dtProjects.Columns.Add("Id")
            dtProjects.Columns.Add("Proyecto")
            For Each projectInFor In Projects
                Dim dtRow As DataRow = dtProjects.NewRow()
                dtRow("Id") = projectInFor.Id
                dtRow("Proyecto") = projectInFor.ConfigurationName
                dtProjects.Rows.Add(dtRow)
            Next
            Dim currentProjectId As Integer = 0
            If Project IsNot Nothing Then
                currentProjectId = Project.Id
            End If
            Dim ayRow As DataRow = ayudaF4x_(dtProjects, currentProjectId, "Proyectos", "Id", "Id", "Proyecto", "Proyecto", "", "", "", "")
            If ayRow Is Nothing Then
                Exit Sub
            End If
            ProjectButtonEdit.Text = ayRow("Proyecto").ToString()
            ' The Id comes back from the row as text and is converted to match it against the
            ' cached list.
            Project = (From x In Projects Where x.Id = Convert.ToInt32(ayRow("Id").ToString())).ElementAtOrDefault(0)
            Dim DAL As New CLS_Project()
            Connections = DAL.GetConnectionStringsObject(Project)
        Catch ex As Exception
            MessageBox.Show($"ProjectButtonEdit_ButtonClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BookButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles BookButtonEdit.ButtonClick

        ' The book help gets the system connection and description only when a project with a
        ' non-empty connection is resolved; otherwise the overload without them is called.
        If Project IsNot Nothing AndAlso Connections IsNot Nothing AndAlso Not String.IsNullOrEmpty(Connections.SystemConnectionString) Then
            CLS_BasicHelps.BookHelp(BookButtonEdit, Connections.SystemConnectionString, BookDescription)
        Else
            CLS_BasicHelps.BookHelp(BookButtonEdit)
        End If
    End Sub

    ''' <summary>
    ''' Exceptions from Save and ValidateForm end up here and are shown as a message; Finally
    ''' re-enables events.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Save()
            End If
        Catch exS As Exception
            MessageBox.Show($"SaveBarButtonItem_ItemClick: {exS.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
End Class
End Namespace
