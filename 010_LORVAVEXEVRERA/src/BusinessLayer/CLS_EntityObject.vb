Imports System.ComponentModel
Imports System.Reflection

Namespace BusinessLayer
''' <summary>
''' Fills the properties of an object from a data row: a property takes the column that FieldMapping
''' names for it, or else the column of its own name.
''' </summary>
Public Class CLS_EntityObject

    ''' <summary>
    ''' Property name to column name.
    ''' </summary>
    Public Property FieldMapping As New Hashtable

    Public Sub FillEntityObject(ByVal Entity As Object, ByVal Row As DataRow)
        For Each prop In Entity.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If Not prop.CanWrite OrElse prop.GetIndexParameters().Length > 0 Then Continue For
            Dim column As String = If(FieldMapping.ContainsKey(prop.Name), CStr(FieldMapping(prop.Name)), prop.Name)
            If Row.Table.Columns.Contains(column) AndAlso Not IsDBNull(Row(column)) Then
                SetValue(Entity, prop, Row(column))
            End If
        Next
    End Sub

    Private Shared Sub SetValue(ByVal Entity As Object, ByVal Prop As PropertyInfo, ByVal Value As Object)
        Dim target As Type = If(Nullable.GetUnderlyingType(Prop.PropertyType), Prop.PropertyType)
        If target.IsInstanceOfType(Value) Then
            Prop.SetValue(Entity, Value, Nothing)
        ElseIf TypeOf Value Is String Then
            Prop.SetValue(Entity, TypeDescriptor.GetConverter(target).ConvertFromInvariantString(CStr(Value)), Nothing)
        Else
            Prop.SetValue(Entity, Convert.ChangeType(Value, target), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Settings kept in an XML file: "{Name}.xml" in Folder (the programs' folder when Nothing),
    ''' DataSet DataSetName, table TableName, one row whose columns FieldMapping ties to properties.
    ''' </summary>
    Public Class EntityXml
        Private ReadOnly m_Name As String
        Private ReadOnly m_Folder As String
        Private ReadOnly m_DataSetName As String
        Private ReadOnly m_TableName As String

        Public Property FieldMapping As New Hashtable

        Public Sub New(ByVal Name As String, ByVal Folder As String, ByVal DataSetName As String, ByVal TableName As String)
            m_Name = Name
            m_Folder = Folder
            m_DataSetName = DataSetName
            m_TableName = TableName
        End Sub

        Private ReadOnly Property FileName As String
            Get
                Return IO.Path.Combine(If(m_Folder, AppDomain.CurrentDomain.BaseDirectory), m_Name & ".xml")
            End Get
        End Property

        ''' <summary>
        ''' Sets the mapped properties of Entity from the file; without the file the object keeps its
        ''' values.
        ''' </summary>
        Public Sub Load(ByVal Entity As Object)
            If Not IO.File.Exists(FileName) Then Return
            Dim ds As New DataSet(m_DataSetName)
            ds.ReadXml(FileName)
            If Not ds.Tables.Contains(m_TableName) OrElse ds.Tables(m_TableName).Rows.Count = 0 Then Return
            Dim row As DataRow = ds.Tables(m_TableName).Rows(0)
            For Each key As Object In FieldMapping.Keys
                Dim prop = Entity.GetType().GetProperty(CStr(key))
                Dim column As String = CStr(FieldMapping(key))
                If prop IsNot Nothing AndAlso prop.CanWrite AndAlso row.Table.Columns.Contains(column) AndAlso Not IsDBNull(row(column)) Then
                    SetValue(Entity, prop, row(column))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Writes the mapped properties of Entity into the file's row (as Load reads them back),
        ''' creating the file when it is missing.
        ''' </summary>
        Public Sub Save(ByVal Entity As Object)
            Dim ds As New DataSet(m_DataSetName)
            If IO.File.Exists(FileName) Then ds.ReadXml(FileName)
            Dim table As DataTable = If(ds.Tables.Contains(m_TableName), ds.Tables(m_TableName), ds.Tables.Add(m_TableName))
            For Each key As Object In FieldMapping.Keys
                If Not table.Columns.Contains(CStr(FieldMapping(key))) Then table.Columns.Add(CStr(FieldMapping(key)), GetType(String))
            Next
            Dim row As DataRow = If(table.Rows.Count > 0, table.Rows(0), table.Rows.Add())
            For Each key As Object In FieldMapping.Keys
                Dim prop = Entity.GetType().GetProperty(CStr(key))
                If prop Is Nothing OrElse Not prop.CanRead Then Continue For
                Dim value As Object = prop.GetValue(Entity, Nothing)
                row(CStr(FieldMapping(key))) = If(value Is Nothing, DBNull.Value, CObj(TypeDescriptor.GetConverter(prop.PropertyType).ConvertToInvariantString(value)))
            Next
            ds.WriteXml(FileName)
        End Sub
    End Class

End Class
End Namespace
