' Saves and queries hotel–company relation records by delegating to CLS_HotelCompanyRelationDAL,
' choosing insert or update from the record's Id.
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    Public Class CLS_HotelCompanyRelationBAL

#Region " Guarda los datos de una instancia de la clase HotelCompanyRelationInfo "

        ''' <summary>
        ''' Id 0 goes to Insert and any other Id goes to Update; the DAL's integer result is
        ''' returned either way. A Nothing argument raises an exception that the same Catch wraps,
        ''' so its message also gets the method prefix.
        ''' </summary>
        Public Shared Function Save(ByVal Relation As EntityObjects.CLS_HotelCompanyRelationInfo) As Integer

            Try
                If Relation IsNot Nothing Then
                    With Relation
                        If .Id = 0 Then 'insert
                            Return DataLayer.CLS_HotelCompanyRelationDAL.Insert(Relation)
                        Else
                            'Update
                            Return DataLayer.CLS_HotelCompanyRelationDAL.Update(Relation)
                        End If
                    End With
                Else : Throw New Exception("No recibí una instancia de la clase HotelCompanyRelationInfo")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("HotelCompanyRelationBAL.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#End Region

#Region " Busca una lista de instancias de la clase HotelCompanyRelationInfo de acuerdo a los parámetros establecidos en una instancia de la misma clase "

        ''' <summary>
        ''' Delegates directly, with no null check or error wrapping.
        ''' </summary>
        Public Shared Function FindBy(ByVal Relation As EntityObjects.CLS_HotelCompanyRelationInfo) As List(Of EntityObjects.CLS_HotelCompanyRelationInfo)

            Return DataLayer.CLS_HotelCompanyRelationDAL.FindBy(Relation)

        End Function

#End Region

    End Class
End Namespace
