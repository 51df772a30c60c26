' Business wrapper around the data-layer log entity: loading passes straight through, and saving
' chooses insert or update by Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer

    Public Class CLS_Bitacora

        Public Shared Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_Bitacora_Info
            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Bitacora.GetEntityObject(Id)
        End Function

        Public Shared Function Save(ByVal Bitacora As EntityObjects.CLS_Bitacora_Info) As Integer
            Try
                If Bitacora IsNot Nothing Then
                    ' An Id of 0 marks an unsaved entry and triggers an insert; any other Id
                    ' updates the existing row. The data layer's Integer result is returned as is.
                    If Bitacora.Id = 0 _
                    Then Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Bitacora.Insert(Bitacora) _
                    Else Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Bitacora.Update(Bitacora)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para esta operación.")
                End If
            Catch ex As Exception
                ' Every failure, including the null check above, is logged and rethrown as a plain
                ' Exception whose message starts with "CLS_Bitacora.Save:".
                Dim Msg As String = String.Format("CLS_Bitacora.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

    End Class
End Namespace
