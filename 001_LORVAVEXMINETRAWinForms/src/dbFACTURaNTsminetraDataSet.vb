Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Typed data set of the ribbon shortcut tree edited by Welravia.Forms.xESC300011. It holds the one
''' table dbRibbonConfiguration, with the columns of CLS_RibbonConfigurationInfo.FieldName. Id is the
''' identity of the table: new rows get negative temporary ids until the adapter writes them.
''' ParentId is 0 (a page) unless set.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
<Serializable()>
Partial Public Class dbFACTURaNTsminetraDataSet
    Inherits DataSet

    Private ReadOnly m_dbRibbonConfiguration As dbRibbonConfigurationDataTable

    Public Sub New()
        MyBase.New("dbFACTURaNTsminetraDataSet")
        m_dbRibbonConfiguration = New dbRibbonConfigurationDataTable()
        Me.Tables.Add(m_dbRibbonConfiguration)
    End Sub

    Public ReadOnly Property dbRibbonConfiguration As dbRibbonConfigurationDataTable
        Get
            Return m_dbRibbonConfiguration
        End Get
    End Property

    ''' <summary>The dbRibbonConfiguration table: Id, ParentId, Description, MenuOptionId, Order, ItemType, ProgramCode.</summary>
    <Serializable()>
    Partial Public Class dbRibbonConfigurationDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("dbRibbonConfiguration")
            Dim id As DataColumn = Me.Columns.Add("Id", GetType(Integer))
            id.AutoIncrement = True
            id.AutoIncrementSeed = -1
            id.AutoIncrementStep = -1
            Me.Columns.Add("ParentId", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("Description", GetType(String))
            Me.Columns.Add("MenuOptionId", GetType(Integer))
            Me.Columns.Add("Order", GetType(Integer))
            Me.Columns.Add("ItemType", GetType(Integer))
            Me.Columns.Add("ProgramCode", GetType(String))
            Me.PrimaryKey = New DataColumn() {id}
        End Sub

        Public ReadOnly Property IdColumn As DataColumn
            Get
                Return Me.Columns("Id")
            End Get
        End Property
    End Class
End Class

Namespace dbFACTURaNTsminetraDataSetTableAdapters

    ''' <summary>
    ''' Reads and writes dbRibbonConfiguration for dbFACTURaNTsminetraDataSet. Connection is set by the
    ''' caller before Fill. An inserted row gets back the Id the database gave it, so a child row can
    ''' point at it right after Update.
    ''' </summary>
    <System.ComponentModel.DesignerCategory("code")>
    Partial Public Class dbRibbonConfigurationTableAdapter
        Inherits System.ComponentModel.Component

        Private Const Columns As String = "[Id], [ParentId], [Description], [MenuOptionId], [Order], [ItemType], [ProgramCode]"

        Public Property Connection As SqlConnection
        Public Property ClearBeforeFill As Boolean = True

        Private Function BuildAdapter() As SqlDataAdapter
            Dim adapter As New SqlDataAdapter()
            adapter.SelectCommand = New SqlCommand($"SELECT {Columns} FROM dbRibbonConfiguration", Connection)

            Dim insert As New SqlCommand("INSERT INTO dbRibbonConfiguration ([ParentId], [Description], [MenuOptionId], [Order], [ItemType], [ProgramCode]) " &
                                         "VALUES (@ParentId, @Description, @MenuOptionId, @Order, @ItemType, @ProgramCode); " &
                                         $"SELECT {Columns} FROM dbRibbonConfiguration WHERE [Id] = SCOPE_IDENTITY()", Connection)
            AddParameters(insert)
            insert.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
            adapter.InsertCommand = insert

            Dim update As New SqlCommand("UPDATE dbRibbonConfiguration SET [ParentId] = @ParentId, [Description] = @Description, [MenuOptionId] = @MenuOptionId, " &
                                         "[Order] = @Order, [ItemType] = @ItemType, [ProgramCode] = @ProgramCode WHERE [Id] = @Id", Connection)
            AddParameters(update)
            update.Parameters.Add("@Id", SqlDbType.Int, 0, "Id").SourceVersion = DataRowVersion.Original
            adapter.UpdateCommand = update

            Dim delete As New SqlCommand("DELETE FROM dbRibbonConfiguration WHERE [Id] = @Id", Connection)
            delete.Parameters.Add("@Id", SqlDbType.Int, 0, "Id").SourceVersion = DataRowVersion.Original
            adapter.DeleteCommand = delete
            Return adapter
        End Function

        Private Shared Sub AddParameters(ByVal command As SqlCommand)
            command.Parameters.Add("@ParentId", SqlDbType.Int, 0, "ParentId")
            command.Parameters.Add("@Description", SqlDbType.VarChar, 0, "Description")
            command.Parameters.Add("@MenuOptionId", SqlDbType.Int, 0, "MenuOptionId")
            command.Parameters.Add("@Order", SqlDbType.Int, 0, "Order")
            command.Parameters.Add("@ItemType", SqlDbType.Int, 0, "ItemType")
            command.Parameters.Add("@ProgramCode", SqlDbType.VarChar, 0, "ProgramCode")
        End Sub

        ''' <summary>Loads every row of dbRibbonConfiguration; with ClearBeforeFill the table is emptied first.</summary>
        Public Function Fill(ByVal dataTable As dbFACTURaNTsminetraDataSet.dbRibbonConfigurationDataTable) As Integer
            If Me.ClearBeforeFill Then dataTable.Clear()
            Using adapter As SqlDataAdapter = BuildAdapter()
                Return adapter.Fill(dataTable)
            End Using
        End Function

        ''' <summary>Writes the added, changed and deleted rows of the table; returns the rows written.</summary>
        Public Function Update(ByVal dataTable As dbFACTURaNTsminetraDataSet.dbRibbonConfigurationDataTable) As Integer
            Using adapter As SqlDataAdapter = BuildAdapter()
                Return adapter.Update(dataTable)
            End Using
        End Function
    End Class
End Namespace
