Imports System.Net.Sockets
Imports System.Text

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Business layer of the hotels (book CRM_Hotels) the sales system replicates its client
    ''' companies to: each hotel's front system listens on its Server and Port.
    ''' </summary>
    Public Class CLS_HotelBAL

        Public Const BookName As String = EntityObjects.CLS_HotelInfo.BookName

        Public Shared Function FindBy(ByVal HotelConfig As EntityObjects.CLS_HotelInfo) As List(Of EntityObjects.CLS_HotelInfo)
            Return DataLayer.CLS_HotelDAL.FindBy(HotelConfig)
        End Function

        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_HotelDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Sends the company to the hotel's front system: its TabEst record and its TabCia record
        ''' (CLS_HotelCompanyBAL), one after the other, over a connection to the hotel's Server and
        ''' Port. True once both are written; a hotel that can't be reached throws.
        ''' </summary>
        Public Shared Function ReplicateCompany(ByVal Hotel As EntityObjects.CLS_HotelInfo, ByVal Company As EntityObjects.CLS_HotelCompanyInfo) As Boolean
            If Hotel Is Nothing OrElse Company Is Nothing Then Throw New Exception("CLS_HotelBAL.ReplicateCompany: No recibí el hotel o la compañía.")
            If String.IsNullOrWhiteSpace(Hotel.Server) OrElse Hotel.Port <= 0 Then Throw New Exception(String.Format("CLS_HotelBAL.ReplicateCompany: El hotel [{0}] no tiene servidor ni puerto.", Hotel.Name))
            Dim Records As Byte() = Encoding.Default.GetBytes(CLS_HotelCompanyBAL.GetTabEstChain(Company) & CLS_HotelCompanyBAL.GetTabCiaChain(Company))
            Using Client As New TcpClient(Hotel.Server.Trim, Hotel.Port)
                Client.GetStream.Write(Records, 0, Records.Length)
                Client.GetStream.Flush()
            End Using
            Return True
        End Function

    End Class

End Namespace
