' Defines a typed DataSet of six tables, each paired with a row class whose properties read and
' write its columns by name. Each table's constructor fixes its name and columns, and the DataSet
' constructor creates the six tables once and adds them. NewRowFromBuilder and GetRowType make the
' table's own row creation produce the typed row, which is what lets each New...Row method cast.
' Getters turn a DBNull cell into 0, an empty string or False, so a row read back never yields
' DBNull through these properties.
Namespace eBook.Reports
''' <summary>
''' Configuration of a report built with the report wizard (xEBR120011): its books, the relations
''' between them, the filters and the fields selected. It is kept as XML in the report.
''' </summary>
<System.ComponentModel.DesignerCategory("Code")>
Public Class ReportsDataSet
    Inherits DataSet

    ''' <summary>
    ''' Each table property is read-only and set only in the constructor, so callers always get the
    ''' same instance that sits in Tables.
    ''' </summary>
    Public ReadOnly Property General As GeneralDataTable
    Public ReadOnly Property ComplementaryBooks As ComplementaryBooksDataTable
    Public ReadOnly Property BookRelationXtraUserControl As BookRelationXtraUserControlDataTable
    Public ReadOnly Property BookFieldsXtraUserControl As BookFieldsXtraUserControlDataTable
    Public ReadOnly Property BuildFilterXtraUserControl As BuildFilterXtraUserControlDataTable
    Public ReadOnly Property FieldsXtraUserControl As FieldsXtraUserControlDataTable

    ''' <summary>
    ''' If the set is written or read with WriteXml or ReadXml, DataSetName and the table and column
    ''' names become the XML element names, so renaming any of them changes the layout a stored
    ''' configuration must have. The tables go into Tables in this order, General at index 0 and
    ''' FieldsXtraUserControl at index 5.
    ''' </summary>
    Public Sub New()
        DataSetName = "ReportsDataSet"
        General = New GeneralDataTable()
        Tables.Add(General)
        ComplementaryBooks = New ComplementaryBooksDataTable()
        Tables.Add(ComplementaryBooks)
        BookRelationXtraUserControl = New BookRelationXtraUserControlDataTable()
        Tables.Add(BookRelationXtraUserControl)
        BookFieldsXtraUserControl = New BookFieldsXtraUserControlDataTable()
        Tables.Add(BookFieldsXtraUserControl)
        BuildFilterXtraUserControl = New BuildFilterXtraUserControlDataTable()
        Tables.Add(BuildFilterXtraUserControl)
        FieldsXtraUserControl = New FieldsXtraUserControlDataTable()
        Tables.Add(FieldsXtraUserControl)
    End Sub

    ''' <summary>
    ''' No primary key or constraint is set, so any number of rows can be added.
    ''' </summary>
    Public Class GeneralDataTable
        Inherits DataTable
        ''' <summary>
        ''' The single column is Integer, so a stored value must convert to an integer.
        ''' </summary>
        Public Sub New()
            MyBase.New("General")
            Columns.Add("MasterBookId", GetType(Integer))
        End Sub
        ''' <summary>
        ''' The cast succeeds because NewRow builds its row through the overridden
        ''' NewRowFromBuilder; the row stays detached until it is added to Rows.
        ''' </summary>
        Public Function NewGeneralRow() As GeneralRow
            Return CType(NewRow(), GeneralRow)
        End Function
        ''' <summary>
        ''' DataTable calls this for each row it creates, including rows it loads itself, so every
        ''' row of this table is a GeneralRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GeneralRow(builder)
        End Function
        ''' <summary>
        ''' Tells DataTable which row class to use when it creates typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(GeneralRow)
        End Function
    End Class

    ''' <summary>
    ''' Typed access to the one column of GeneralDataTable.
    ''' </summary>
    Public Class GeneralRow
        Inherits DataRow
        ''' <summary>
        ''' Friend keeps code outside this assembly from creating rows except through the table.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property MasterBookId As Integer
            Get
                ' A DBNull cell, as in a new row never assigned, reads as 0, so an unset id and a
                ' stored 0 look the same through this property.
                Return If(IsDBNull(Me("MasterBookId")), 0, CType(Me("MasterBookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                ' The property takes an Integer, so it cannot put DBNull back into the cell; only
                ' direct column access can.
                Me("MasterBookId") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds book ids in one column; like every table here it has no key, so the same id can be
    ''' added twice.
    ''' </summary>
    Public Class ComplementaryBooksDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("ComplementaryBooks")
            Columns.Add("BookId", GetType(Integer))
        End Sub
        ''' <summary>
        ''' This is the typed counterpart of NewRow and casts for the same reason as NewGeneralRow.
        ''' </summary>
        Public Function NewComplementaryBooksRow() As ComplementaryBooksRow
            Return CType(NewRow(), ComplementaryBooksRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ComplementaryBooksRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(ComplementaryBooksRow)
        End Function
    End Class

    ''' <summary>
    ''' Typed access to the BookId column of ComplementaryBooksDataTable.
    ''' </summary>
    Public Class ComplementaryBooksRow
        Inherits DataRow
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property BookId As Integer
            Get
                ' A DBNull BookId reads as 0.
                Return If(IsDBNull(Me("BookId")), 0, CType(Me("BookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("BookId") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Each row holds two Integer book ids and two strings in columns named after lookup editors.
    ''' </summary>
    Public Class BookRelationXtraUserControlDataTable
        Inherits DataTable
        ''' <summary>
        ''' Column order here fixes the ordinals: MasterBookId is 0 and
        ''' ComplementaryBookFieldsLookUpEdit is 3.
        ''' </summary>
        Public Sub New()
            MyBase.New("BookRelationXtraUserControl")
            Columns.Add("MasterBookId", GetType(Integer))
            Columns.Add("ComplementaryBookId", GetType(Integer))
            Columns.Add("MasterBookFieldsLookUpEdit", GetType(String))
            Columns.Add("ComplementaryBookFieldsLookUpEdit", GetType(String))
        End Sub
        ''' <summary>
        ''' It casts for the same reason as NewGeneralRow.
        ''' </summary>
        Public Function NewBookRelationXtraUserControlRow() As BookRelationXtraUserControlRow
            Return CType(NewRow(), BookRelationXtraUserControlRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BookRelationXtraUserControlRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(BookRelationXtraUserControlRow)
        End Function
    End Class

    ''' <summary>
    ''' Four properties, one per column; the two ids read 0 and the two strings read "" when DBNull.
    ''' </summary>
    Public Class BookRelationXtraUserControlRow
        Inherits DataRow
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property MasterBookId As Integer
            Get
                ' For example, a new row with only ComplementaryBookId set to 7 reads 0 here and 7
                ' from ComplementaryBookId.
                Return If(IsDBNull(Me("MasterBookId")), 0, CType(Me("MasterBookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("MasterBookId") = value
            End Set
        End Property
        Public Property ComplementaryBookId As Integer
            Get
                Return If(IsDBNull(Me("ComplementaryBookId")), 0, CType(Me("ComplementaryBookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("ComplementaryBookId") = value
            End Set
        End Property
        Public Property MasterBookFieldsLookUpEdit As String
            Get
                ' String getters return "" for DBNull, so an unset value and an empty string read
                ' the same.
                Return If(IsDBNull(Me("MasterBookFieldsLookUpEdit")), "", CType(Me("MasterBookFieldsLookUpEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("MasterBookFieldsLookUpEdit") = value
            End Set
        End Property
        Public Property ComplementaryBookFieldsLookUpEdit As String
            Get
                Return If(IsDBNull(Me("ComplementaryBookFieldsLookUpEdit")), "", CType(Me("ComplementaryBookFieldsLookUpEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("ComplementaryBookFieldsLookUpEdit") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Its single BookId column mirrors ComplementaryBooksDataTable, but under its own table name.
    ''' </summary>
    Public Class BookFieldsXtraUserControlDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("BookFieldsXtraUserControl")
            Columns.Add("BookId", GetType(Integer))
        End Sub
        Public Function NewBookFieldsXtraUserControlRow() As BookFieldsXtraUserControlRow
            Return CType(NewRow(), BookFieldsXtraUserControlRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BookFieldsXtraUserControlRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(BookFieldsXtraUserControlRow)
        End Function
    End Class

    ''' <summary>
    ''' Typed access to the BookId column of BookFieldsXtraUserControlDataTable.
    ''' </summary>
    Public Class BookFieldsXtraUserControlRow
        Inherits DataRow
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property BookId As Integer
            Get
                ' A DBNull BookId reads as 0.
                Return If(IsDBNull(Me("BookId")), 0, CType(Me("BookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("BookId") = value
            End Set
        End Property
    End Class

    Public Class BuildFilterXtraUserControlDataTable
        Inherits DataTable
        ''' <summary>
        ''' There are nineteen columns: thirteen strings, three Booleans and three Integers. Their
        ''' order fixes the ordinals, from FilterUnionComboBoxEdit at 0 to BookId at 18.
        ''' </summary>
        Public Sub New()
            MyBase.New("BuildFilterXtraUserControl")
            Columns.Add("FilterUnionComboBoxEdit", GetType(String))
            Columns.Add("FieldNameTextEdit", GetType(String))
            Columns.Add("OperatorLookUpEdit", GetType(String))
            Columns.Add("FilterValueTextEdit", GetType(String))
            Columns.Add("AskFilterCheckEdit", GetType(Boolean))
            ' This column holds a String, so a date is kept as text in whatever format the writer
            ' used.
            Columns.Add("FilterValueDateEdit", GetType(String))
            Columns.Add("EnvironmentVariablesComboBoxEdit", GetType(String))
            ' BookName and the later BookId both identify the book, one by text and one by id, and
            ' nothing here keeps them consistent.
            Columns.Add("BookName", GetType(String))
            Columns.Add("FieldName", GetType(String))
            Columns.Add("FieldDescription", GetType(String))
            Columns.Add("SectionType", GetType(String))
            Columns.Add("FieldType", GetType(String))
            Columns.Add("HelpTableName", GetType(String))
            Columns.Add("FilterName", GetType(String))
            Columns.Add("DisplayAskCheckEdit", GetType(Boolean))
            Columns.Add("ShowRemoveControlButton", GetType(Boolean))
            ' ObligatorioChekEdit and SoloLecturaChekEdit are Integer, unlike the three Boolean
            ' check columns, and their properties read DBNull as 0.
            Columns.Add("ObligatorioChekEdit", GetType(Integer))
            Columns.Add("SoloLecturaChekEdit", GetType(Integer))
            Columns.Add("BookId", GetType(Integer))
        End Sub
        Public Function NewBuildFilterXtraUserControlRow() As BuildFilterXtraUserControlRow
            Return CType(NewRow(), BuildFilterXtraUserControlRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BuildFilterXtraUserControlRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(BuildFilterXtraUserControlRow)
        End Function
    End Class

    ''' <summary>
    ''' There is one property per column, with the property type matching the column type.
    ''' </summary>
    Public Class BuildFilterXtraUserControlRow
        Inherits DataRow
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property FilterUnionComboBoxEdit As String
            Get
                Return If(IsDBNull(Me("FilterUnionComboBoxEdit")), "", CType(Me("FilterUnionComboBoxEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("FilterUnionComboBoxEdit") = value
            End Set
        End Property
        Public Property FieldNameTextEdit As String
            Get
                ' FieldNameTextEdit and FieldName are separate columns, so setting one leaves the
                ' other unchanged.
                Return If(IsDBNull(Me("FieldNameTextEdit")), "", CType(Me("FieldNameTextEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldNameTextEdit") = value
            End Set
        End Property
        Public Property OperatorLookUpEdit As String
            Get
                Return If(IsDBNull(Me("OperatorLookUpEdit")), "", CType(Me("OperatorLookUpEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("OperatorLookUpEdit") = value
            End Set
        End Property
        Public Property FilterValueTextEdit As String
            Get
                Return If(IsDBNull(Me("FilterValueTextEdit")), "", CType(Me("FilterValueTextEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("FilterValueTextEdit") = value
            End Set
        End Property
        Public Property AskFilterCheckEdit As Boolean
            Get
                ' Boolean getters read DBNull as False, so a row created without this value reads
                ' False.
                Return If(IsDBNull(Me("AskFilterCheckEdit")), False, CType(Me("AskFilterCheckEdit"), Boolean))
            End Get
            Set(ByVal value As Boolean)
                Me("AskFilterCheckEdit") = value
            End Set
        End Property
        Public Property FilterValueDateEdit As String
            Get
                Return If(IsDBNull(Me("FilterValueDateEdit")), "", CType(Me("FilterValueDateEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("FilterValueDateEdit") = value
            End Set
        End Property
        Public Property EnvironmentVariablesComboBoxEdit As String
            Get
                Return If(IsDBNull(Me("EnvironmentVariablesComboBoxEdit")), "", CType(Me("EnvironmentVariablesComboBoxEdit"), String))
            End Get
            Set(ByVal value As String)
                Me("EnvironmentVariablesComboBoxEdit") = value
            End Set
        End Property
        Public Property BookName As String
            Get
                Return If(IsDBNull(Me("BookName")), "", CType(Me("BookName"), String))
            End Get
            Set(ByVal value As String)
                Me("BookName") = value
            End Set
        End Property
        Public Property FieldName As String
            Get
                Return If(IsDBNull(Me("FieldName")), "", CType(Me("FieldName"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldName") = value
            End Set
        End Property
        Public Property FieldDescription As String
            Get
                Return If(IsDBNull(Me("FieldDescription")), "", CType(Me("FieldDescription"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldDescription") = value
            End Set
        End Property
        Public Property SectionType As String
            Get
                Return If(IsDBNull(Me("SectionType")), "", CType(Me("SectionType"), String))
            End Get
            Set(ByVal value As String)
                Me("SectionType") = value
            End Set
        End Property
        Public Property FieldType As String
            Get
                Return If(IsDBNull(Me("FieldType")), "", CType(Me("FieldType"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldType") = value
            End Set
        End Property
        Public Property HelpTableName As String
            Get
                Return If(IsDBNull(Me("HelpTableName")), "", CType(Me("HelpTableName"), String))
            End Get
            Set(ByVal value As String)
                Me("HelpTableName") = value
            End Set
        End Property
        Public Property FilterName As String
            Get
                Return If(IsDBNull(Me("FilterName")), "", CType(Me("FilterName"), String))
            End Get
            Set(ByVal value As String)
                Me("FilterName") = value
            End Set
        End Property
        Public Property DisplayAskCheckEdit As Boolean
            Get
                Return If(IsDBNull(Me("DisplayAskCheckEdit")), False, CType(Me("DisplayAskCheckEdit"), Boolean))
            End Get
            Set(ByVal value As Boolean)
                Me("DisplayAskCheckEdit") = value
            End Set
        End Property
        Public Property ShowRemoveControlButton As Boolean
            Get
                Return If(IsDBNull(Me("ShowRemoveControlButton")), False, CType(Me("ShowRemoveControlButton"), Boolean))
            End Get
            Set(ByVal value As Boolean)
                Me("ShowRemoveControlButton") = value
            End Set
        End Property
        Public Property ObligatorioChekEdit As Integer
            Get
                ' This is an Integer getter: a new row reads 0 here until a value such as 1 is
                ' written.
                Return If(IsDBNull(Me("ObligatorioChekEdit")), 0, CType(Me("ObligatorioChekEdit"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("ObligatorioChekEdit") = value
            End Set
        End Property
        Public Property SoloLecturaChekEdit As Integer
            Get
                Return If(IsDBNull(Me("SoloLecturaChekEdit")), 0, CType(Me("SoloLecturaChekEdit"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("SoloLecturaChekEdit") = value
            End Set
        End Property
        Public Property BookId As Integer
            Get
                ' BookId reads 0 when DBNull, the same rule as in the other tables.
                Return If(IsDBNull(Me("BookId")), 0, CType(Me("BookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("BookId") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Seven columns; Index is a plain Integer column and not an auto-increment key, so it holds
    ''' whatever the caller writes.
    ''' </summary>
    Public Class FieldsXtraUserControlDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("FieldsXtraUserControl")
            ' Index is ordinal 0 and Formula is ordinal 6.
            Columns.Add("Index", GetType(Integer))
            Columns.Add("BookId", GetType(Integer))
            Columns.Add("ColumnName", GetType(String))
            Columns.Add("FieldName", GetType(String))
            Columns.Add("FieldType", GetType(String))
            Columns.Add("Alias", GetType(String))
            Columns.Add("Formula", GetType(String))
        End Sub
        Public Function NewFieldsXtraUserControlRow() As FieldsXtraUserControlRow
            Return CType(NewRow(), FieldsXtraUserControlRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FieldsXtraUserControlRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(FieldsXtraUserControlRow)
        End Function
    End Class

    ''' <summary>
    ''' Typed access to the seven columns of FieldsXtraUserControlDataTable.
    ''' </summary>
    Public Class FieldsXtraUserControlRow
        Inherits DataRow
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property Index As Integer
            Get
                ' Index reads 0 for DBNull, so rows added without an Index all read 0.
                Return If(IsDBNull(Me("Index")), 0, CType(Me("Index"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("Index") = value
            End Set
        End Property
        Public Property BookId As Integer
            Get
                Return If(IsDBNull(Me("BookId")), 0, CType(Me("BookId"), Integer))
            End Get
            Set(ByVal value As Integer)
                Me("BookId") = value
            End Set
        End Property
        Public Property ColumnName As String
            Get
                Return If(IsDBNull(Me("ColumnName")), "", CType(Me("ColumnName"), String))
            End Get
            Set(ByVal value As String)
                Me("ColumnName") = value
            End Set
        End Property
        Public Property FieldName As String
            Get
                Return If(IsDBNull(Me("FieldName")), "", CType(Me("FieldName"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldName") = value
            End Set
        End Property
        Public Property FieldType As String
            Get
                Return If(IsDBNull(Me("FieldType")), "", CType(Me("FieldType"), String))
            End Get
            Set(ByVal value As String)
                Me("FieldType") = value
            End Set
        End Property
        ''' <summary>
        ''' It is named _Alias because Alias is a Visual Basic keyword, but it still reads and
        ''' writes the column named "Alias".
        ''' </summary>
        Public Property _Alias As String
            Get
                Return If(IsDBNull(Me("Alias")), "", CType(Me("Alias"), String))
            End Get
            Set(ByVal value As String)
                Me("Alias") = value
            End Set
        End Property
        Public Property Formula As String
            Get
                ' An unset Formula reads as "".
                Return If(IsDBNull(Me("Formula")), "", CType(Me("Formula"), String))
            End Get
            Set(ByVal value As String)
                Me("Formula") = value
            End Set
        End Property
    End Class

End Class
End Namespace
