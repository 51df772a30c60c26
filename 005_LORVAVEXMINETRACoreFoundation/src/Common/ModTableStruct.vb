Imports SQLCommon = LORVAVEX.EVRERA.Data.GeneralTables

Namespace Common
    ''' <summary>
    ''' Builds the table layouts of eBook.CLS_EBOOKSTRUCT and Welravia.CLS_TableStruct, in the same
    ''' form as ABCP.CLS_ABCPSTRUCT: one DatabaseSchemaDataTable per table, one row per column.
    ''' </summary>
    Friend Module ModTableStruct

        ''' <summary>
        ''' Tables(i)(0) is the table name; each following entry "name|SQL type|flags|default|query"
        ''' is a column (flags: I = identity, N = allows NULL).
        ''' </summary>
        Friend Function BuildTableStruct(ByVal DataSetName As String, ByVal Tables As String()()) As DataSet
            Dim ds As New DataSet(DataSetName)
            For Each Table As String() In Tables
                Dim dt As New SQLCommon.DatabaseSchemaDataTable
                dt.TableName = Table(0)
                For i As Integer = 1 To Table.Length - 1
                    Dim Parts As String() = Table(i).Split("|"c)
                    Dim dr As SQLCommon.DatabaseSchemaRow = dt.NewRow
                    dr.FieldName = Parts(0)
                    dr.SQLTypeName = Parts(1)
                    dr.IsIdentity = Parts(2).Contains("I")
                    dr.AllowNull = Parts(2).Contains("N")
                    dr.DefaultValue = Parts(3)
                    dr.InitializeQuery = Parts(4)
                    dt.Rows.Add(dr)
                Next
                ds.Tables.Add(dt)
            Next
            Return ds
        End Function

    End Module
End Namespace
