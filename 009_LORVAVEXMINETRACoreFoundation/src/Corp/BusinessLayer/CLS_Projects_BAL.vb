' Loads corporate projects and turns each data row into a project object through the decrypting
' entity builder of CLS_Project. The two overloads without a connection string first require the
' corporate database connection to be available, which may contact the web service. The overload
' that takes a connection string skips that check. All three wrap errors in a message prefixed
' with a method name.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Corp.BusinessLayer

    Public Class CLS_Projects_BAL

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the table is missing or has no rows. The
        ''' missing-configuration error thrown first is also wrapped, so callers see it as
        ''' "GetProjects: ...".
        ''' </summary>
        Public Shared Function GetProjects() As List(Of CLS_ProjectInfo)
            Dim projects As DataTable
            Try
                If Not CLS_MinetraCorpWebService_BAL.HasConnectionDbMinetra() Then Throw New Exception("Para utilizar esta opción se requiere tener configurado MinetraCorp")
                projects = CLS_Projects_DAL.GetProjects(Nothing)
                If Not projects Is Nothing AndAlso projects.Rows.Count > 0 Then
                    Dim projectBal As New CLS_Project
                    Dim projectInfoList As New List(Of CLS_ProjectInfo)
                    Dim projectInfo As CLS_ProjectInfo
                    For Each row As DataRow In projects.Rows
                        projectInfo = projectBal.GetEntityObjectDecrypt(row)
                        projectInfoList.Add(projectInfo)
                    Next
                    Return projectInfoList
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetProjects: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' If the lookup returns more than one row, only the first is used.
        ''' </summary>
        Public Shared Function GetProject(ByVal IdProject As Integer) As CLS_ProjectInfo
            Dim project As DataTable
            Try
                If Not CLS_MinetraCorpWebService_BAL.HasConnectionDbMinetra() Then Throw New Exception("Para utilizar esta opción se requiere tener configurado MinetraCorp")
                project = CLS_Projects_DAL.GetProject(IdProject)
                If Not project Is Nothing AndAlso project.Rows.Count > 0 Then
                    Dim projectBal As New CLS_Project
                    Return projectBal.GetEntityObjectDecrypt(project.Rows(0))
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetProject: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Uses the given connection string and does not call HasConnectionDbMinetra, so it works
        ''' without the global corporate config.
        ''' </summary>
        Public Shared Function GetProject(ByVal IdProject As Integer, ByVal ConnectionString As String) As CLS_ProjectInfo
            Dim project As DataTable
            Try
                project = CLS_Projects_DAL.GetProject(IdProject, ConnectionString)
                If Not project Is Nothing AndAlso project.Rows.Count > 0 Then
                    Dim projectBal As New CLS_Project
                    Return projectBal.GetEntityObjectDecrypt(project.Rows(0))
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetProject: {0}", ex.Message))
            End Try
        End Function

    End Class

End Namespace
