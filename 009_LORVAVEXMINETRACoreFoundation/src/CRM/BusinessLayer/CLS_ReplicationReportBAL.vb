' Business layer for replication reports. It saves and queries report records through
' CLS_ReplicationReportDAL and defines the "iFront_ReplicationReport" book with its four-field
' template. It also returns date-range report tables, with or without a hotel id. Save has an
' overload that takes an explicit connection string; the other data calls pass none. The builders
' log errors to the console and rethrow a plain Exception prefixed "CLS_ReplicationReport_BAO".
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    Public Class CLS_ReplicationReportBAL

        ''' <summary>
        ''' Becomes both the book's Name and the template's Description in GetBookStructure.
        ''' </summary>
        Public Const BookName As String = "iFront_ReplicationReport"

#Region " Guarda los datos de un determinado reporte de réplica "

        ''' <summary>
        ''' Convenience overload that writes to CONFIG.SystemConnectionString.
        ''' </summary>
        Public Shared Function Save(ByVal ReplicationReport As EntityObjects.CLS_ReplicationReportInfo) As Integer
            Return Save(ReplicationReport, CONFIG.SystemConnectionString)
        End Function

        ''' <summary>
        ''' Id 0 inserts and any other Id updates, both against ConnString, and the DAL's integer
        ''' result is returned. A Nothing report throws inside the Try and comes out with the method
        ''' prefix.
        ''' </summary>
        Public Shared Function Save(ByVal ReplicationReport As EntityObjects.CLS_ReplicationReportInfo, ConnString As String) As Integer
            Try
                If ReplicationReport IsNot Nothing Then
                    With ReplicationReport
                        If .Id = 0 Then 'insert
                            Return DataLayer.CLS_ReplicationReportDAL.Insert(ReplicationReport, ConnString)
                        Else
                            'Update
                            Return DataLayer.CLS_ReplicationReportDAL.Update(ReplicationReport, ConnString)
                        End If
                    End With
                Else : Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ReplicationReport_BAO.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Busca los reportes de réplica con los parámetros establecidos en la instancia de la clase ReplicationReportInfo "

        ''' <summary>
        ''' Takes no connection string, so lookups do not follow a ConnString that was passed to
        ''' Save.
        ''' </summary>
        Public Shared Function FindBy(ByVal ReplicationReport As EntityObjects.CLS_ReplicationReportInfo) As List(Of EntityObjects.CLS_ReplicationReportInfo)
            Return DataLayer.CLS_ReplicationReportDAL.FindBy(ReplicationReport)
        End Function

#End Region

#Region " Obtenemos la colección de campos para el documento de reportes de réplica "

        ''' <summary>
        ''' Four fields are stacked at Coord_X 5: Comment at Coord_Y 5, then HasError, HotelId and
        ''' ProcessDate at 85, 105 and 125. The 80-unit gap after Comment, compared with 20 between
        ''' the others, sits below the only MultiLine field. TabIndex steps by 4 from 0 to 12. Field
        ''' is re-created before each block so that later assignments do not change an object
        ''' already handed to Add.
        ''' </summary>
        Public Shared Function GetBookFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim FieldColl As New CLS_Template_Field_Collection
                Dim Field As New CLS_Template_Fields

                With Field
                    ' Comment explicitly sets BaseField 0, while the other three fields leave it
                    ' at its default. Length 4000 together with MultiLine makes it the long
                    ' free-text field.
                    .BaseField = 0
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Comentario"
                    .Documentation = "Comentario del procedimiento de réplica."
                    .FieldName = "Comment"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 4000
                    .Letter = ""
                    .MultiLine = True
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                FieldColl.Add(Field)

                ' HasError and HotelId are NUMERO fields carrying Letter "A" and "B"; Comment and
                ' ProcessDate have an empty Letter.
                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Tuvo Error"
                    .Documentation = "Indica si el procedimiento se ejecutó con error."
                    .FieldName = "HasError"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                FieldColl.Add(Field)

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Id del Hotel"
                    .Documentation = "Fecha de la última actualización de la tabla."
                    .FieldName = "HotelId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                FieldColl.Add(Field)

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Fecha de Proceso"
                    .Documentation = "Fecha del proceso de réplica."
                    .FieldName = "ProcessDate"
                    .FieldType = "FECHA"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                FieldColl.Add(Field)

                Return FieldColl

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ReplicationReport_BAO.GetBookFieldCollection: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Obtenemos la estructura con la cual se creará el book que va a contener la información de los reportes de réplica "

        ''' <summary>
        ''' Folios start at 1 and LastUser comes from the global gUsuario, which must be set first.
        ''' The template description equals BookName, and the caller's AssemblyName is passed
        ''' through to CLS_BookStructure along with the book, the description text and the template.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                'Primero obtenemos la estructura del book en el cual se va a guardar la información de los reportes de réplica
                Dim desc As String = "Book que sirve para guardar la información de réplica de los sistemas front office a este sistema."
                Dim Book As New eBook.EntityObjects.CLS_BookInfo
                With Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Reporte de réplica"
                    .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Activo
                End With
                Dim Template As New CLS_Template
                With Template
                    .Description = Book.Name
                    .Fields = GetBookFieldCollection()
                End With

                Return New CLS_BookStructure(AssemblyName, Book, desc, Template)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ReplicationReport_BAO.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Obtenemos la lista de las réplicas enviadas de los PMS "

        ''' <summary>
        ''' Parameters declared without a type are Object, so any value is accepted here and handed
        ''' to the DAL as is. This overload passes only the date range.
        ''' </summary>
        Public Shared Function GetHotelReplicationReport(ByVal InitialDate, ByVal FinalDate) As DataTable
            Return DataLayer.CLS_ReplicationReportDAL.GetHotelReplicationReport(InitialDate, FinalDate)
        End Function

        ''' <summary>
        ''' Same as the two-argument overload with a hotel id in front, which selects the DAL's
        ''' three-argument overload.
        ''' </summary>
        Public Shared Function GetHotelReplicationReport(ByVal HotelId, ByVal InitialDate, ByVal FinalDate) As DataTable
            Return DataLayer.CLS_ReplicationReportDAL.GetHotelReplicationReport(HotelId, InitialDate, FinalDate)
        End Function

#End Region

    End Class
End Namespace
