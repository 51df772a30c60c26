' Reads and writes per-user project permissions in the dbProjectPermit table, keyed by the user's
' initials, through the connection string taken from the global config when the object is built.
' GetProjectPermitions returns a Hashtable that maps ProjectId to Permit, the same shape
' SaveProjectPermitions accepts: integer project ids as keys and booleans as values.
' GetProjectPermitionsDbMinetra reads the same rows but returns ProjectKey, Permit and Nivel
' tuples. Every query puts the initials into the SQL text as a quoted literal, with single quotes
' doubled.
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess

Namespace ABCP.DataLayer

    Public Class CLS_ProjectPermit
        Public Property ConnectionString As String

        Public Sub New()
            ' If the config or its PassConnectionString is missing, ConnectionString stays Nothing
            ' until a caller sets the property.
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.PassConnectionString) Then
                ConnectionString = PROCNASA.GLOBAL.CONFIG.PassConnectionString
            End If
        End Sub

        Public Function GetProjectPermitions(Iniciales As String) As Hashtable
            Return GetProjectPermitionsDbPass(Iniciales)
        End Function

        Private Function GetProjectPermitionsDbPass(Iniciales As String) As Hashtable
            Dim oHashTable As New Hashtable

            ' Nothing becomes an empty string, and quotes are doubled, so an input such as O'Neil
            ' becomes O''Neil inside the literal.
            Dim sSql As String = String.Format("select * from dbProjectPermit where iniciales = '{0}'", If(Iniciales, "").Replace("'", "''"))
            Dim oData As DataTable = SqlHelper.ExecuteDatatable(sSql, ConnectionString)

            If oData IsNot Nothing AndAlso oData.Rows.Count > 0 Then
                For Each oRow As DataRow In oData.Rows
                    ' Hashtable.Add throws on a repeated key, so two rows with the same ProjectId
                    ' for one user stop the read. A null Permit is stored as False.
                    oHashTable.Add(oRow("ProjectId"), IIf(Not IsDBNull(oRow("Permit")), oRow("Permit"), False))
                Next
            End If
            Return oHashTable
        End Function

        Public Function GetProjectPermitionsDbMinetra(Iniciales As String) As List(Of (ProjectKey As String, Permit As Boolean, Nivel As Integer))
            Dim oResponse As New List(Of (ProjectKey As String, Permit As Boolean, Nivel As Integer))

            Dim sSql As String = String.Format("select * from dbProjectPermit where iniciales = '{0}'", If(Iniciales, "").Replace("'", "''"))
            Dim oData As DataTable = SqlHelper.ExecuteDatatable(sSql, ConnectionString)

            If oData IsNot Nothing AndAlso oData.Rows.Count > 0 Then
                For Each oRow As DataRow In oData.Rows
                    ' A null Nivel becomes 99 and a null Permit becomes False. The Object column
                    ' values are converted to the tuple's element types when the tuple is built.
                    oResponse.Add((oRow("ProjectKey"), If(Not IsDBNull(oRow("Permit")), oRow("Permit"), False), If(Not IsDBNull(oRow("Nivel")), oRow("Nivel"), 99)))
                Next
            End If
            Return oResponse
        End Function

        ''' <summary>
        ''' Guarda la colección de permisos del usario <paramref name="Iniciales"/>
        ''' </summary>
        ''' <param name="ProjectPermitions">HashTable. La llave es el ID del proyecto y el valor si tiene o no permiso.</param>
        Public Function SaveProjectPermitions(Iniciales As String, ProjectPermitions As Hashtable) As Boolean
            Dim oBuilder As New StringBuilder
            Dim sIniciales As String = If(Iniciales, "").Replace("'", "''")

            ' Each key must convert to Integer. Each one adds an IF EXISTS / UPDATE / ELSE /
            ' INSERT block, so the whole save is one batched upsert.
            For Each iProjectId As Integer In ProjectPermitions.Keys
                oBuilder.AppendLine(String.Format("IF EXISTS (SELECT 1 FROM dbProjectPermit WHERE Iniciales='{0}' AND PROJECTID={1})", sIniciales, iProjectId))
                ' The value is read as a Boolean and written as 1 or 0. For example, key 7 with
                ' value True gives Permit=1 for PROJECTID=7.
                oBuilder.AppendLine(String.Format("UPDATE dbProjectPermit SET Permit={0} WHERE Iniciales='{1}' AND PROJECTID={2}", IIf(ProjectPermitions(iProjectId), 1, 0), sIniciales, iProjectId))
                oBuilder.AppendLine(String.Format("ELSE"))
                oBuilder.AppendLine(String.Format("INSERT INTO dbProjectPermit (Iniciales, PROJECTID, Permit) Values ('{0}',{1},{2});", sIniciales, iProjectId, IIf(ProjectPermitions(iProjectId), 1, 0)))
            Next

            ' All the statements go to the server in one call. Any exception from SqlHelper
            ' reaches the caller.
            SqlHelper.ExecuteNonQuery(oBuilder.ToString, ConnectionString)

            ' The method returns True whenever ExecuteNonQuery returns without throwing.
            Return True
        End Function

    End Class

End Namespace
