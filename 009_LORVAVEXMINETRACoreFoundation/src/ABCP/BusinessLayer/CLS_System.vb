Namespace ABCP.BusinessLayer

    Public Class CLS_System

#Region "Membros privados"
        Private SystemDAL As DataLayer.CLS_System
#End Region

#Region "Construtor"
        Public Sub New()
            SystemDAL = New DataLayer.CLS_System
        End Sub
#End Region

#Region "Métodos"
        ''' <summary>
        ''' Obtener un objeto con la información de la Base de Datos
        ''' </summary>
        ''' <param name="Id">Identificador del objeto</param>
        ''' <returns>Devuelve un objeto con la información de la Base de Datos</returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_SystemInfo
            Return SystemDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Obtener un objeto con la información de la Base de Datos por medio del código
        ''' </summary>
        ''' <param name="Code">Código del Sistema a Buscar</param>
        ''' <returns>Devuelve un objeto con la información de la Base de Datos</returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Code As String) As EntityObjects.CLS_SystemInfo
            Return SystemDAL.GetEntityObject(Code)
        End Function


        ''' <summary>
        ''' Guarda en Base de Datos un registro de Sistemas
        ''' </summary>
        ''' <param name="SystemInfo">Referencia del Objeto a guardar</param>
        ''' <returns>Devuelve un valor numérico para saber si se guardó correctametne el objeto
        ''' cero = error, mayor a cero = éxito</returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal SystemInfo As EntityObjects.CLS_SystemInfo) As Integer
            Try
                If SystemInfo IsNot Nothing Then
                    If SystemInfo.Id = 0 Then
                        Return SystemDAL.Insert(SystemInfo)
                    Else
                        Return SystemDAL.Update(SystemInfo)
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim UserMessage As String = String.Format("CLS_System.Save: {0}", ex.Message)
                Console.WriteLine(UserMessage)
                Throw New Exception(UserMessage)
            End Try
        End Function
#End Region

    End Class
End Namespace
