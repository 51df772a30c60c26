' Describes an internal book that keeps a list of global variables for each book and moves them
' between the CLS_BOOK_GLOBALVARS data layer and instances of this class. getGlobalVars reads a
' book's rows and copies each BOOK_Id and Book_Field into a new instance. saveVariables takes such
' an array back and rewrites the book's rows inside one transaction that spans the connection.
' GetTemplateFieldStruct supplies a fixed two-field layout, book id and field text, that matches
' those two properties, while getTemplateFields loads and orders the fields of a stored template.
' The shared methods hold no state of their own, but saveVariables replaces the connection holder
' that PROCNASA.DataAccess.SqlHelper shares.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_BOOK_GLOVALVARIABLES
    Inherits CLS_InternalBook
    Implements IInternalBook


    Private Const m_BookName As String = "Book_GlobalVars_Sist"
    Private Const m_BookDescription As String = "Variables Globales de los Books"
    Private Const m_Version As String = "3.6.5.3"


    ''' <summary>
    ''' Book identifier carried by one variable row; saveVariables writes this value, not its own
    ''' BookId argument, into each inserted row.
    ''' </summary>
    Private m_bookid As Integer
    ''' <summary>
    ''' Starts as an empty string, so an instance that is never assigned a field reports "" rather
    ''' than Nothing.
    ''' </summary>
    Private m_bookfield As String = ""

    ''' <summary>
    ''' Public constant True; FixedHeaderTable returns the same value as a literal rather than
    ''' reading this constant.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    Public Property BookId() As Integer
        Get
            Return m_bookid
        End Get
        Set(ByVal Value As Integer)
            m_bookid = Value
        End Set
    End Property

    Public Property BookField() As String
        Get
            Return m_bookfield
        End Get
        Set(ByVal Value As String)
            m_bookfield = Value
        End Set
    End Property

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    Public ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Replaces every stored variable of BookId with Variables, in one transaction. Returns the result
    ''' of the last insert. Returns 0 when BookId is not positive or nothing is inserted, and -1 on any
    ''' error, after which the book keeps its stored variables.
    ''' </summary>
    Public Shared Function saveVariables(ByVal BookId As Integer, ByVal Variables As CLS_BOOK_GLOVALVARIABLES()) As Integer
        Try
            If BookId > 0 Then
                ' Every delete and insert below shares one connection and transaction, so a
                ' failed insert rolls the deletes back too.
                PROCNASA.DataAccess.SqlHelper.CHKConnections = New PROCNASA.Clases.CLS_CHKConnections
                ' Opens the connections and the transaction that end either in CloseWithCommit on
                ' success or in CloseWithRollBack in the Catch.
                PROCNASA.DataAccess.SqlHelper.CHKConnections.StartConnectionsAndTransactions()
                ' A filter object with only BOOK_Id set is passed to findBy to fetch this book's
                ' existing rows.
                Dim bgvFilter As New CLS_BOOK_GLOBALVARS
                bgvFilter.BOOK_Id = BookId
                Dim currentvars As CLS_BOOK_GLOBALVARS() = CLS_BOOK_GLOBALVARS.findBy(bgvFilter)
                ' All deletes run before any insert.
                If Not currentvars Is Nothing AndAlso currentvars.Length > 0 Then
                    For Each cv As CLS_BOOK_GLOBALVARS In currentvars
                        If Not cv Is Nothing Then
                            cv.Delete()
                        End If
                    Next
                End If

                ' Stays 0 when no element is inserted, and the caller then receives 0; otherwise
                ' it ends holding the last insert's result.
                Dim i_output As Integer

                If Not Variables Is Nothing AndAlso Variables.Length > 0 Then
                    For Each v As CLS_BOOK_GLOVALVARIABLES In Variables
                        If Not v Is Nothing Then
                            Dim bgv As New CLS_BOOK_GLOBALVARS
                            ' Each row takes the element's own BookId, not the BookId argument, so
                            ' callers must set it on every element to match the book being
                            ' rewritten.
                            bgv.BOOK_Id = v.BookId
                            bgv.Book_Field = v.BookField
                            i_output = bgv.insert
                            ' A negative insert result becomes an exception so that it reaches the
                            ' rollback in the Catch, which undoes the deletes and any earlier
                            ' inserts along with it.
                            If i_output < 0 Then Throw New Exception("No se grabó la variable " & v.BookField)
                        End If
                    Next
                End If

                PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithCommit()
                Return i_output
            End If
        Catch ex As Exception
            ' The rollback runs only when a connection holder exists.
            If PROCNASA.DataAccess.SqlHelper.CHKConnections IsNot Nothing Then PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithRollBack()
            Console.WriteLine("Error en la función CLS_BOOK_GLOVALVARIABLES.saveVariables(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads the fields of template TemplateId for section "E", the same section type
    ''' GetTemplateFieldStruct gives its own fields, and returns them ordered by tab index. Any
    ''' exception is written to the console and turned into Nothing.
    ''' </summary>
    Public Shared Function getTemplateFields(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
        Try
            Return CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, "E"))
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOVALVARIABLES.getTemplateFields(" & ex.TargetSite.Name & "): " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies each stored row of BookId into a new instance with BookId and BookField set, keeping
    ''' the order findBy returns. Callers receive Nothing when BookId is not positive, when the
    ''' lookup returns Nothing or no rows, or when an exception is logged.
    ''' </summary>
    Public Shared Function getGlobalVars(ByVal BookId As Integer) As CLS_BOOK_GLOVALVARIABLES()
        Dim varsout As CLS_BOOK_GLOVALVARIABLES() = Nothing
        Try
            If BookId > 0 Then
                Dim bgvFilter As New CLS_BOOK_GLOBALVARS
                bgvFilter.BOOK_Id = BookId
                Dim vars As CLS_BOOK_GLOBALVARS() = CLS_BOOK_GLOBALVARS.findBy(bgvFilter)

                If Not vars Is Nothing Then
                    varsout = New CLS_BOOK_GLOVALVARIABLES() {}
                    If vars.Length > 0 Then
                        For Each v As CLS_BOOK_GLOBALVARS In vars
                            ' Grows the array by one before each copy: ReDim Preserve varsout(n)
                            ' keeps the old entries and gives n+1 slots. With three rows the
                            ' length goes 0, 1, 2, 3, and each new row lands in the last slot.
                            ReDim Preserve varsout(varsout.Length)
                            varsout(varsout.Length - 1) = New CLS_BOOK_GLOVALVARIABLES
                            varsout(varsout.Length - 1).BookId = v.BOOK_Id
                            varsout(varsout.Length - 1).BookField = v.Book_Field
                        Next
                        Return varsout
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOVALVARIABLES.getGlobalVars(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the fixed two-field layout for this book: a read-only numeric Book_Id at (5,5) with
    ''' tab index 0, and a read-only 50-character text Book_Field at (5,25) with tab index 4, both
    ''' in section "E". Errors are written to the console and rethrown, so callers never receive a
    ''' partly filled collection.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim fields As CLS_Template_Field_Collection = Nothing
        Dim Field As CLS_Template_Fields

        Try
            fields = New CLS_Template_Field_Collection
            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Book"
                .FieldName = "Book_Id"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = "A"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 0
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Campo"
                .FieldName = "Book_Field"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
            End With
            fields.Add(Field)

            Return fields

        Catch ex As Exception
            Console.WriteLine("CLS_BOOK_GLOVALVARIABLES.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try

    End Function
End Class
End Namespace
