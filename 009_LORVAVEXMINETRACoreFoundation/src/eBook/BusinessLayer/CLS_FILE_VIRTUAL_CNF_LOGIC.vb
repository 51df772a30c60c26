' Holds the import configuration of one book as read from the data layer. A constructor builds a
' CLS_FILE_VIRTUAL_CNF_DATA, with or without a book id, and transferProperties then copies each of
' its values into this object's properties. After that the properties behave as plain fields:
' setting them changes only this object, because no code here writes back to the data object. The
' column settings are kept as separate arrays (ColumnName, ColumnType, ColumnCode, IncludeColumn,
' KeyColumn and OriginalName), each filled from the matching data-object member.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.LogicLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer
    Public Class CLS_FILE_VIRTUAL_CNF_LOGIC
        ''' <summary>
        ''' Source of every value copied in transferProperties; it is created by whichever
        ''' constructor runs.
        ''' </summary>
        Private dataObject As DataLayer.CLS_FILE_VIRTUAL_CNF_DATA
        ''' <summary>
        ''' A single value shared by all instances, taken from PROCNASA.[GLOBAL].CONFIG when the
        ''' class is first initialized.
        ''' </summary>
        Private Shared CONFIG As PROCNASA.BusinessLayer.CLS_Config99 = PROCNASA.[GLOBAL].CONFIG

        Private WorkSheetName_ As String
        Private BookName_ As String
        Private includeColumn_ As String()
        Private keyColumn_ As String()
        Private ColumnName_ As String()
        Private ColumnType_ As String()
        Private ColumnCode_ As Integer()
        Private bookCode_ As Integer
        Private templateCode_ As Integer
        Private lastFolio_ As Integer
        ''' <summary>
        ''' Date and name of the last import, as reported by the data object at construction time.
        ''' </summary>
        Private lastImportDate_ As Date
        Private lastFileImported_ As String
        Private OriginalName_ As String()
        Public Property lastImportDate() As Date
            Get
                Return lastImportDate_
            End Get
            Set(ByVal value As Date)
                lastImportDate_ = value
            End Set
        End Property
        Public Property lastFileImported() As String
            Get
                Return lastFileImported_
            End Get
            Set(ByVal value As String)
                lastFileImported_ = value
            End Set
        End Property

        Public Property bookCode() As Integer
            Get
                Return bookCode_
            End Get
            Set(ByVal value As Integer)
                bookCode_ = value
            End Set
        End Property
        Public Property templateCode() As Integer
            Get
                Return templateCode_
            End Get
            Set(ByVal value As Integer)
                templateCode_ = value
            End Set
        End Property
        Public Property WorkSheetName() As String
            Get
                Return WorkSheetName_
            End Get
            Set(ByVal value As String)
                WorkSheetName_ = value
            End Set
        End Property
        Public Property BookName() As String
            Get
                Return BookName_
            End Get
            Set(ByVal value As String)
                BookName_ = value
            End Set
        End Property
        Public Property IncludeColumn() As String()
            Get
                Return includeColumn_
            End Get
            Set(ByVal value As String())
                includeColumn_ = value
            End Set
        End Property
        Public Property KeyColumn() As String()
            Get
                Return keyColumn_
            End Get
            Set(ByVal value As String())
                keyColumn_ = value
            End Set
        End Property
        Public Property ColumnName() As String()
            Get
                Return ColumnName_
            End Get
            Set(ByVal value As String())
                ColumnName_ = value
            End Set
        End Property
        Public Property ColumnType() As String()
            Get
                Return ColumnType_
            End Get
            Set(ByVal value As String())
                ColumnType_ = value
            End Set
        End Property
        Public Property ColumnCode() As Integer()
            Get
                Return ColumnCode_
            End Get
            Set(ByVal value As Integer())
                ColumnCode_ = value
            End Set
        End Property
        Public Property OriginalName() As String()
            Get
                Return OriginalName_
            End Get
            Set(ByVal value As String())
                OriginalName_ = value
            End Set
        End Property
        ''' <summary>
        ''' transferProperties must run after the data object is created, because it reads every one
        ''' of its values from that object.
        ''' </summary>
        Public Sub New()
            dataObject = New DataLayer.CLS_FILE_VIRTUAL_CNF_DATA
            transferProperties()
        End Sub

        ''' <summary>
        ''' Loads the configuration for BookId through the data layer and copies it in the same way
        ''' as the default constructor.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer)
            dataObject = New DataLayer.CLS_FILE_VIRTUAL_CNF_DATA(BookId)
            transferProperties()
        End Sub

        ''' <summary>
        ''' Assigns through the public setters, which only store into the backing fields, so the
        ''' order of the assignments has no effect.
        ''' </summary>
        Private Sub transferProperties()
            bookCode = dataObject.bookCode
            BookName = dataObject.BookName
            ' The array properties receive whatever the data object holds, including Nothing, and
            ' their lengths are not checked against one another.
            ColumnCode = dataObject.ColumnCode
            ColumnName = dataObject.ColumnName
            ColumnType = dataObject.ColumnType
            IncludeColumn = dataObject.IncludeColumn
            KeyColumn = dataObject.KeyColumn
            lastFileImported = dataObject.lastFileImported
            lastImportDate = dataObject.lastImportDate
            templateCode = dataObject.templateCode
            WorkSheetName = dataObject.WorkSheetName
            OriginalName = dataObject.OriginalName
        End Sub
    End Class
End Namespace
