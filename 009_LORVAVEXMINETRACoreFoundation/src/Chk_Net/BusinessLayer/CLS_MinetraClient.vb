' Fetches the client that owns a license through a license service proxy and copies its fields
' into a new CLS_ClientInfo. A missing owner yields Nothing. Any failure is written to the console
' and rethrown with the method name prefixed.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Chk_Net.BusinessLayer

    Public Class CLS_MinetraClient

#Region "Construtors"
        Public Sub New()

        End Sub
#End Region

#Region "Detectores de eventos"
        ''' <summary>
        ''' Obtiene los datos del cliente con la licencia especificada
        ''' </summary>
        ''' <param name="LicenseId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObjectForLicense(ByVal LicenseId As Integer) As CLS_ClientInfo
            ' Stays Nothing when the service returns no owner, and that is what the caller gets.
            Dim ReturnVal As CLS_ClientInfo = Nothing

            Try
                ' A new proxy is built on every call, so nothing is shared between calls.
                Dim LicenseService As New BusinessLayer.CLS_LicenseServiceProxy
                Dim LicenseOwner As CHK_NET.EntityObjects.CLS_ClientInfo = LicenseService.GetLicenseOwner(LicenseId)
                If LicenseOwner IsNot Nothing Then
                    ReturnVal = New CLS_ClientInfo
                    ' The copy is field by field into a separate object, so only the listed
                    ' fields, Password included, carry over.
                    With LicenseOwner
                        ReturnVal.Address = .Address
                        ReturnVal.ClientType = .ClientType
                        ReturnVal.Code = .Code
                        ReturnVal.Comments = .Comments
                        ReturnVal.CreationDate = .CreationDate
                        ReturnVal.Email = .Email
                        ReturnVal.Id = .Id
                        ReturnVal.Name = .Name
                        ReturnVal.ParentId = .ParentId
                        ReturnVal.Password = .Password
                        ReturnVal.PhoneNumber = .PhoneNumber
                    End With
                End If
            Catch ex As Exception
                Dim UserMessage As String = String.Format("CLS_MinetraClient.GetEntityObjectForLicense: {0}", ex.Message)
                Console.WriteLine(UserMessage)
                ' Only the original message is carried over, because the new exception has no
                ' inner exception.
                Throw New Exception(UserMessage)
            End Try

            Return ReturnVal
        End Function
#End Region

    End Class

End Namespace
