' Defines a DataSet of three typed tables, each paired with a row class whose properties read and
' write its columns by name. Each table adds its columns in its constructor and overrides
' NewRowFromBuilder, GetRowType and CreateInstance, so every row it creates and every copy it
' makes is of its typed class. Row getters go through the shared Text and Number helpers, which
' turn DBNull into Nothing or 0, and the Boolean getters read DBNull as False.
Namespace Data
''' <summary>
''' Typed tables shared by the programs: table definitions for SqlHelper.CreateTable and the
''' progress feeds shown by the progress forms. Rows made with NewRow are of the typed row class.
''' </summary>
<Serializable()> Partial Public Class GeneralTables
    Inherits DataSet

    ''' <summary>
    ''' Definition of one table, one row per column. TableName names the table.
    ''' </summary>
    <Serializable()> Public Class DatabaseSchemaDataTable
        Inherits DataTable

        ''' <summary>
        ''' A new row has every column DBNull until set, so its string properties read Nothing and
        ''' its two flags read False.
        ''' </summary>
        Public Sub New()
            MyBase.New("DatabaseSchema")
            Columns.Add("FieldName", GetType(String))
            Columns.Add("SQLTypeName", GetType(String))
            Columns.Add("DefaultValue", GetType(String))
            Columns.Add("AllowNull", GetType(Boolean))
            Columns.Add("IsIdentity", GetType(Boolean))
            Columns.Add("InitializeQuery", GetType(String))
        End Sub

        ''' <summary>
        ''' Shadows rather than overrides, because DataTable.NewRow is not overridable; the cast
        ''' holds because NewRowFromBuilder makes the row. Called through a DataTable reference,
        ''' NewRow still returns a DatabaseSchemaRow, only typed as DataRow.
        ''' </summary>
        Public Shadows Function NewRow() As DatabaseSchemaRow
            Return CType(MyBase.NewRow(), DatabaseSchemaRow)
        End Function
        ''' <summary>
        ''' DataTable calls this for each row it creates, whether through NewRow, Rows.Add of values
        ''' or loading, so all rows of the table are DatabaseSchemaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DatabaseSchemaRow(builder)
        End Function
        ''' <summary>
        ''' Tells the DataTable which row class its rows are, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(DatabaseSchemaRow)
        End Function
        ''' <summary>
        ''' Clone and Copy create the new table through this, so copies stay
        ''' DatabaseSchemaDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New DatabaseSchemaDataTable()
        End Function
    End Class

    Public Class DatabaseSchemaRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so code outside the assembly gets rows only through the table's NewRow.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property FieldName As String
            Get
                Return Text(Me("FieldName"))
            End Get
            Set(value As String)
                Me("FieldName") = value
            End Set
        End Property
        Public Property SQLTypeName As String
            Get
                Return Text(Me("SQLTypeName"))
            End Get
            Set(value As String)
                Me("SQLTypeName") = value
            End Set
        End Property
        Public Property DefaultValue As String
            Get
                Return Text(Me("DefaultValue"))
            End Get
            Set(value As String)
                Me("DefaultValue") = value
            End Set
        End Property
        Public Property AllowNull As Boolean
            Get
                ' An unset flag reads False rather than failing on DBNull; IsIdentity reads the
                ' same way.
                Return Not IsDBNull(Me("AllowNull")) AndAlso CBool(Me("AllowNull"))
            End Get
            Set(value As Boolean)
                Me("AllowNull") = value
            End Set
        End Property
        Public Property IsIdentity As Boolean
            Get
                Return Not IsDBNull(Me("IsIdentity")) AndAlso CBool(Me("IsIdentity"))
            End Get
            Set(value As Boolean)
                Me("IsIdentity") = value
            End Set
        End Property
        Public Property InitializeQuery As String
            Get
                Return Text(Me("InitializeQuery"))
            End Get
            Set(value As String)
                Me("InitializeQuery") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Progress of a long task: Message is the text shown, Value runs from Minimum to Maximum.
    ''' </summary>
    <Serializable()> Public Class ProgressTableDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("ProgressTable")
            Columns.Add("Message", GetType(String))
            Columns.Add("Value", GetType(Integer))
            Columns.Add("Minimum", GetType(Integer))
            Columns.Add("Maximum", GetType(Integer))
        End Sub

        ''' <summary>
        ''' Calls the inherited NewRow and casts; the cast succeeds because NewRowFromBuilder below
        ''' makes every row a ProgressTableRow. The row belongs to no table's Rows until Rows.Add.
        ''' </summary>
        Public Function NewProgressTableRow() As ProgressTableRow
            Return CType(NewRow(), ProgressTableRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProgressTableRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(ProgressTableRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New ProgressTableDataTable()
        End Function
    End Class

    Public Class ProgressTableRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        Public Property Message As String
            Get
                Return Text(Me("Message"))
            End Get
            Set(value As String)
                Me("Message") = value
            End Set
        End Property
        Public Property Value As Integer
            Get
                ' An unset Value, Minimum or Maximum reads 0, so a fresh row reads as an empty
                ' 0-to-0 range.
                Return Number(Me("Value"))
            End Get
            Set(value As Integer)
                Me("Value") = value
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return Number(Me("Minimum"))
            End Get
            Set(value As Integer)
                Me("Minimum") = value
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return Number(Me("Maximum"))
            End Get
            Set(value As Integer)
                Me("Maximum") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Steps of a task with their outcome; the column of the step number is named Step.
    ''' </summary>
    <Serializable()> Public Class StepProgressTableDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("StepProgressTable")
            Columns.Add("Step", GetType(Integer))
            Columns.Add("StepDescription", GetType(String))
            Columns.Add("StepMessage", GetType(String))
            Columns.Add("StepResult", GetType(Boolean))
        End Sub

        ''' <summary>
        ''' Same pattern as the other tables: the cast relies on NewRowFromBuilder returning
        ''' StepProgressTableRow.
        ''' </summary>
        Public Function NewStepProgressTableRow() As StepProgressTableRow
            Return CType(NewRow(), StepProgressTableRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StepProgressTableRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Type
            Return GetType(StepProgressTableRow)
        End Function
        Protected Overrides Function CreateInstance() As DataTable
            Return New StepProgressTableDataTable()
        End Function
    End Class

    Public Class StepProgressTableRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
        ''' <summary>
        ''' The leading underscore is needed because Step is a Visual Basic keyword; the property
        ''' still reads and writes the column Step.
        ''' </summary>
        Public Property _Step As Integer
            Get
                Return Number(Me("Step"))
            End Get
            Set(value As Integer)
                Me("Step") = value
            End Set
        End Property
        Public Property StepDescription As String
            Get
                Return Text(Me("StepDescription"))
            End Get
            Set(value As String)
                Me("StepDescription") = value
            End Set
        End Property
        Public Property StepMessage As String
            Get
                Return Text(Me("StepMessage"))
            End Get
            Set(value As String)
                Me("StepMessage") = value
            End Set
        End Property
        Public Property StepResult As Boolean
            Get
                ' A step whose result was never set reads False, the same as a failed step.
                Return Not IsDBNull(Me("StepResult")) AndAlso CBool(Me("StepResult"))
            End Get
            Set(value As Boolean)
                Me("StepResult") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shared by all the nested row classes; DBNull gives Nothing and any other value is converted
    ''' with CStr.
    ''' </summary>
    Private Shared Function Text(ByVal value As Object) As String
        Return If(IsDBNull(value), Nothing, CStr(value))
    End Function
    ''' <summary>
    ''' DBNull gives 0 and any other value goes through CInt.
    ''' </summary>
    Private Shared Function Number(ByVal value As Object) As Integer
        Return If(IsDBNull(value), 0, CInt(value))
    End Function

End Class
End Namespace
