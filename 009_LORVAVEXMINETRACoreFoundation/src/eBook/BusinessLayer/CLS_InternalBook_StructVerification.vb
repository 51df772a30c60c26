' Verifies every internal book found by reflection in the running assembly, and creates any that
' are missing, reporting progress in a one-row table. ExecuteBookVerification instantiates each
' exported class implementing IInternalBook and passes its name, description, fields, version and
' fixed-table flag to VerifyBookStruct. It then runs a setup routine chosen by the book's name,
' for the books that have one. VerifyBookStruct looks the book up by name: an existing book has
' its template fields saved only when the version is newer, while a missing one gets a new
' template, book record and tables, in that order.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Clase para la verificación y creación de libros internos
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_InternalBook_StructVerification
        ''' <summary>
        ''' Progress Table para contener el avanze
        ''' </summary>
        ''' <remarks></remarks>
        Protected m_ProgressTable As GeneralTables.ProgressTableDataTable
        Public Property ProgressTable As GeneralTables.ProgressTableDataTable
            Get
                Return m_ProgressTable
            End Get
            Set(value As GeneralTables.ProgressTableDataTable)
                m_ProgressTable = value
            End Set
        End Property

        ''' <summary>
        ''' At construction the field is always Nothing, so a new empty table is always created
        ''' here; a caller can swap in its own table through ProgressTable before running the
        ''' verification.
        ''' </summary>
        Public Sub New()
            If ProgressTable Is Nothing Then
                ProgressTable = New GeneralTables.ProgressTableDataTable
            End If
        End Sub

        ''' <summary>
        ''' Ejecuta la verificación de los libros internos
        ''' </summary>
        ''' <remarks></remarks>
        Public Function ExecuteBookVerification() As Integer
            Try
                ' Only public types of the assembly containing this class are scanned; a class
                ' implementing IInternalBook also needs a public parameterless constructor, since
                ' CreateInstance is called with just the type name.
                Dim Types As Type() = Reflection.Assembly.GetExecutingAssembly.GetExportedTypes()

                If Types IsNot Nothing AndAlso Types.Length > 0 Then
                    Dim Books As New List(Of InternalBooks.IInternalBook)

                    For Each T As Type In Types
                        If T.IsClass AndAlso GetType(InternalBooks.IInternalBook).IsAssignableFrom(T) Then
                            Books.Add(CType(System.Reflection.Assembly.GetExecutingAssembly.CreateInstance(T.FullName), InternalBooks.IInternalBook))
                        End If
                    Next

                    If ProgressTable Is Nothing Then
                        ProgressTable = New GeneralTables.ProgressTableDataTable
                    End If

                    ' Row 0 serves as the single progress row, so one is added if the table is
                    ' empty; existing rows are reused, and only row 0 is updated.
                    If ProgressTable IsNot Nothing AndAlso ProgressTable.Rows.Count <= 0 Then
                        ProgressTable.Rows.Add(ProgressTable.NewRow)
                    End If

                    Dim ProgressRow As GeneralTables.ProgressTableRow = ProgressTable.Rows(0)
                    ' The Double quotient is rounded to Integer, so the bar can stop short of 100:
                    ' with 3 books the step is 33 and the end value 99, and with 7 books the step
                    ' is 14 and the end value 98. With no book classes, 100 / 0 is infinity and
                    ' the conversion throws an OverflowException, which the catch logs and
                    ' rethrows.
                    Dim Increment As Integer = 100 / Books.Count
                    Dim BookCreated As Boolean

                    ProgressRow.Value = 0
                    ProgressRow.Maximum = 100

                    ' Lets the Windows Forms message loop handle pending events, so the window
                    ' showing progress can repaint during the loop.
                    Application.DoEvents()

                    For Each Book As InternalBooks.IInternalBook In Books
                        ProgressRow.Message = String.Format("Verificando book interno [{0}]...", Book.BookName)
                        ' The setup routines below run on every verification, whether the book was
                        ' just created or already existed.
                        Call VerifyBookStruct(Book.BookName, Book.BookDescription, Book.GetTemplateFieldStruct(), Book.Version, Book.FixedHeaderTable, BookCreated)

                        'Creamos o actualizamos información inilcial para el libro interno
                        Select Case Book.BookName.ToString().Trim().ToUpper()
                            ' Case expressions are evaluated in order until one matches, so a book
                            ' can cause several throwaway instances to be constructed just to read
                            ' their BookName; both sides are trimmed and uppercased, so the match
                            ' ignores case.
                            Case New InternalBooks.CLS_ScheduleActivityTypes().BookName.Trim().ToUpper()
                                ' Late-bound call through CObj, resolved at run time on the book's
                                ' actual type; it compiles only with Option Strict Off and throws
                                ' MissingMemberException if that type has no CreateInitialCatalog.
                                CObj(Book).CreateInitialCatalog()
                            Case New InternalBooks.CLS_ScheduleUserBookConfigurationBAL().BookName.Trim().ToUpper()
                                CObj(Book).CreateInitialCatalog()
                            Case New InternalBooks.CLS_PasswordsTable().BookName.Trim().ToUpper()
                                Dim PasswordsTable As New InternalBooks.CLS_PasswordsTable
                                PasswordsTable.UpdateFromTabPass()
                            Case New InternalBooks.CLS_ScheduleConfigBAL().BookName.Trim().ToUpper()
                                Dim ScheduleConfigBAL As New InternalBooks.CLS_ScheduleConfigBAL()
                                ScheduleConfigBAL.GetOrInstallDefaultSchedule()

                            Case New InternalBooks.CLS_ContactDirectoryConfigBAL().BookName.Trim().ToUpper()
                                Dim ContactDirectoryConfigBAL As New InternalBooks.CLS_ContactDirectoryConfigBAL
                                ContactDirectoryConfigBAL.GetOrInstallDefaultDirectory()

                            Case New InternalBooks.CLS_ForumTopic().BookName.Trim().ToUpper()
                                Dim ForumTopicDAO As New InternalBooks.CLS_ForumTopic
                                ForumTopicDAO.InstallDefaultTopics()

                            Case New InternalBooks.CLS_TiposDeCuentaBAL().BookName.Trim().ToUpper()
                                Dim TiposDeCuentaBAL As New InternalBooks.CLS_TiposDeCuentaBAL()
                                TiposDeCuentaBAL.InsertaRegistrosDefault()
                            Case New InternalBooks.CLS_MesesBAL().BookName.Trim().ToUpper()
                                Dim Books_CLS_MesesBAL As New InternalBooks.CLS_MesesBAL()
                                Books_CLS_MesesBAL.InsertaRegistrosDefault()
                            Case New InternalBooks.CLS_AniosBAL().BookName.Trim().ToUpper()
                                Dim CLS_AniosBAL As New InternalBooks.CLS_AniosBAL()
                                CLS_AniosBAL.InsertaRegistrosDefault()
                            ' Matched against a literal name rather than a name read from an
                            ' instance.
                            Case "eClaveBusqueda".Trim().ToUpper()
                                Dim Books_CLS_ClaveBusquedaBAL As New InternalBooks.CLS_ClaveBusquedaBAL()
                                Books_CLS_ClaveBusquedaBAL.InsertaRegistrosDefault()
                            Case New InternalBooks.CLS_TipoMovimientosBAL().BookName.Trim().ToUpper()
                                Dim Books_CLS_TipoMovimientosBAL As New InternalBooks.CLS_TipoMovimientosBAL()
                                Books_CLS_TipoMovimientosBAL.InsertaRegistrosDefault()
                            Case New InternalBooks.CLS_AyudaTablerosCrystalBAL().BookName.Trim().ToUpper()
                                Dim CLS_AyudaTablerosCrystalBAL As New InternalBooks.CLS_AyudaTablerosCrystalBAL()
                                CLS_AyudaTablerosCrystalBAL.InsertaRegistrosDefault()
                            Case New InternalBooks.CLS_iDigitalizador_DoctosBAL().BookName.ToString().Trim().ToUpper()
                                Dim CLS_iDigitalizador_DoctosBAL As New InternalBooks.CLS_iDigitalizador_DoctosBAL()
                                CLS_iDigitalizador_DoctosBAL.AlterTable_iDigitalizador()
                        End Select

                        ProgressRow.Value += Increment
                        Application.DoEvents()
                    Next

                End If
            Catch ex As Exception
                ' Logs and rethrows, so a failure in any book stops the loop, and the books after
                ' it are not verified.
                Console.WriteLine(String.Format("CLS_INTERNALBOOK_STRUCTVERIFICATION.ExecuteBookVerification: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Crea o verifica el libro interno
        ''' </summary>
        ''' <param name="BookName">Nombre del libro</param>
        ''' <param name="BookDescription">Descripción del libro</param>
        ''' <param name="Fields">Fields</param>
        ''' <remarks></remarks>
        Public Shared Function VerifyBookStruct(ByVal BookName As String, ByVal BookDescription As String, ByVal Fields As CLS_Template_Field_Collection, ByVal BookVersion As String, ByVal FixedTableName As Boolean, ByRef BookCreated As Boolean) As Integer

            ' When the name is blank or there are no fields, nothing else happens and the function
            ' returns 0 with BookCreated False. Only the creation path assigns the result, from
            ' CreateNormalBookTables, so every other path also returns 0.
            BookCreated = False

            If BookName IsNot Nothing AndAlso BookName.Trim <> "" AndAlso Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                Dim Template As CLS_Template
                Dim Book As New CLS_Book

                Dim TemplateId As Integer
                ' A positive id means a book with this name already exists; 0 or less is treated
                ' as absent.
                Dim BookId As Integer = Book.GetId(BookName)
                Dim BookInfo As eBook.EntityObjects.CLS_BookInfo

                If BookId > 0 Then
                    BookCreated = False
                    BookInfo = Book.GetBook(BookId)

                    If BookInfo.TemplateId > 0 Then
                        Template = New CLS_Template(BookInfo.TemplateId)
                        Template.TemplateType = eBook.EntityObjects.CLS_TemplateInfo.eType.Internal
                        ' The new fields and type are persisted only if the version check below
                        ' lets Save run.
                        Template.Fields = Fields

                        ' Saves when BookVersion is empty or compares greater. Dotted numeric
                        ' versions compare part by part, e.g. "1.10" is greater than "1.9";
                        ' others compare as case-insensitive strings. An empty BookVersion
                        ' overwrites the stored version.
                        If String.IsNullOrEmpty(BookVersion) OrElse CompareBookVersions(BookVersion, Template.Version) > 0 Then
                            Template.Version = BookVersion
                            Template.Save()
                        End If
                    End If
                Else
                    BookCreated = True

                    Template = New CLS_Template

                    With Template
                        .Description = BookName
                        .LastPassword = gUsuario.Login
                        .Fields = Fields
                        .Version = BookVersion
                        .TemplateType = eBook.EntityObjects.CLS_TemplateInfo.eType.Internal
                        TemplateId = .Save()
                    End With

                    ' Save returning a non-positive id is treated as failure, which stops the
                    ' method before any book record is written.
                    If TemplateId <= 0 Then Throw New Exception(String.Format("No fue posible crear la plantilla '{0}'.", Template.Description.Trim))

                    BookInfo = New eBook.EntityObjects.CLS_BookInfo

                    With BookInfo
                        .ActualFolio = 1
                        .Description = BookDescription
                        .InitialFolio = 1
                        .IsInternalBook = True
                        .LastUser = gUsuario.Login
                        .Name = BookName
                        .TemplateId = TemplateId

                        ' With FixedTableName the tables take the book's own name; for example,
                        ' IND_AN_POS gets header table IND_AN_POS and detail table IND_AN_POSDet.
                        ' Otherwise the table names are left unset here.
                        If FixedTableName Then
                            .HeaderTableName = BookName
                            .DetailTableName = BookName & "Det"
                        End If

                        .ModuleName = "InternalBook"
                        Book.Save(BookInfo)
                    End With

                    ' Tables are created only after the book record is saved, and from the same
                    ' BookInfo.
                    VerifyBookStruct = Book.CreateNormalBookTables(BookInfo)
                End If
            End If
        End Function

        ''' <summary>
        ''' Uses System.Version only when both strings parse, which needs two to four numeric parts;
        ''' otherwise the strings are compared ignoring case. So "2" against "10" is a string
        ''' comparison in which "2" ranks greater, and a stored version of Nothing fails to parse
        ''' and ranks below any non-empty string.
        ''' </summary>
        Private Shared Function CompareBookVersions(ByVal First As String, ByVal Second As String) As Integer
            Dim ParsedFirst As System.Version = Nothing
            Dim ParsedSecond As System.Version = Nothing
            If System.Version.TryParse(First, ParsedFirst) AndAlso System.Version.TryParse(Second, ParsedSecond) Then
                Return ParsedFirst.CompareTo(ParsedSecond)
            End If
            Return String.Compare(First, Second, True)
        End Function

    End Class
End Namespace
