' Describes the book that links CRM campaigns to companies, for use when the book is registered.
' GetBookStructure assembles the book header and a template, and it fills the template's fields by
' calling GetFieldCollectionStructure. That method defines two numeric fields, a mandatory
' campaign id and an optional company id. Both methods write any error to the console and rethrow
' it with their own name at the front of the message.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA

Namespace CRM.BusinessLayer
    Public Class CLS_CampainDetailBAL

        ''' <summary>
        ''' Used as both the book's Name and its template Description in GetBookStructure.
        ''' </summary>
        Public Const BookName As String = "iCRM_CampainDetail"


        ''' <summary>
        ''' The campaign id is mandatory and the company id is optional. Both are NUMERO fields with
        ''' length 50, tagged with letters A and B respectively. They are placed at Y 5 and Y 25
        ''' with tab indexes 0 and 4.
        ''' </summary>
        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Try
                Dim FieldCollection As New CLS_Template_Field_Collection
                Dim Field As CLS_Template_Fields

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id Campaña"
                    .Documentation = "En este campo se guarda id de la campaña."
                    .FieldName = "CampainId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Id de Cliente"
                    .Documentation = "En este campo se guarda el id del cliente relacionado."
                    .FieldName = "CompanyId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                FieldCollection.Add(Field)


                Return FieldCollection

            Catch ex As Exception
                Dim errMessage As String = String.Format("CLS_CampainDetailBAL.GetFieldCollection: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function

        ''' <summary>
        ''' Follows the same construction as the campaign book: an active book starting at folio 1,
        ''' with the current gUsuario login recorded as LastUser. Only the name, the description and
        ''' the field set differ.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim PublicationResume As String = "Book para almacenar la configuración de relación entre campañas y empresas."

                Dim BookInfo As New CLS_BookInfo
                With BookInfo
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Detalle Campaña"
                    .Status = CLS_BookInfo.eStatus.Active
                End With

                Dim Template As New CLS_Template

                With Template
                    .Description = BookInfo.Name
                    .Fields = GetFieldCollectionStructure()
                End With

                Return New CLS_BookStructure(AssemblyName, BookInfo, PublicationResume, Template)

            Catch ex As Exception
                Dim errMessage As String = String.Format("CLS_CampainDetailBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function
    End Class
End Namespace
