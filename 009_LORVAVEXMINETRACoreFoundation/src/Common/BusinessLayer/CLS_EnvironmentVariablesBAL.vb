' Resolves environment variable values for callers. The processing month and year come from
' project variables looked up by the keys "Polizas", "Polizas" and the variable name, returning
' their numeric value. Every other variable is delegated to the shared lookup on the entity class.
' Failures are written to the console and rethrown.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace Common.BusinessLayer

    Public Class CLS_EnvironmentVariablesBAL

        Private environmentVariablesDAL As New CLS_EnvironmentVariablesDAL()
        Public Const TemplateVersion = "1.0.0.0"
        Public Const BookName = "EnvironmentVariables"

#Region "Propiedades"

        Property ConnectionString() As String

#End Region

#Region "Metodos"

        ''' <summary>
        ''' If the month or year project variable is not found, no Return is reached and the
        ''' function yields Nothing, so callers must handle a missing value.
        ''' </summary>
        Public Function GetEnvironmentVariableValue(Variable As EntityObjects.CLS_EnvironmentVariables.eVariable) As Object
            Try

                Select Case Variable
                    Case CLS_EnvironmentVariables.eVariable.MesProceso, CLS_EnvironmentVariables.eVariable.AnioProceso
                        Dim ProjectVariableBal As New eBook.BusinessLayer.InternalBooks.CLS_ProjectVariableBAL
                        Select Case Variable
                            Case CLS_EnvironmentVariables.eVariable.MesProceso
                                Dim ProjectVariableInfo As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo = ProjectVariableBal.GetProjectVariable("Polizas", "Polizas", "MesProceso")
                                If Not ProjectVariableInfo Is Nothing Then
                                    Return ProjectVariableInfo.NumeroValue
                                End If
                            Case CLS_EnvironmentVariables.eVariable.AnioProceso
                                Dim ProjectVariableInfo As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo = ProjectVariableBal.GetProjectVariable("Polizas", "Polizas", "AnioProceso")
                                If Not ProjectVariableInfo Is Nothing Then
                                    Return ProjectVariableInfo.NumeroValue
                                End If
                        End Select
                    Case Else
                        Return EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Variable)
                End Select
            Catch ex As Exception
                ' Any failure, including one from the delegated lookup, is replaced by a plain
                ' Exception that carries only this prefixed message, so the original exception
                ' type is not kept.
                Dim ErrorMessage As String = String.Format("CLS_EnvironmentVariable.GetEnvironmentVariableValue: {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try


        End Function

#End Region

    End Class

End Namespace
