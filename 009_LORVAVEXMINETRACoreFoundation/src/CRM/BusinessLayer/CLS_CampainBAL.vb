' Handles campaign records for the CRM and describes the campaign book so it can be registered.
' Save either inserts or updates a campaign through CLS_CampainDAL, depending on its Id, while the
' lookup methods pass straight through to that data layer. GetBookStructure builds the book
' definition, and for its template it calls GetFieldCollectionStructure, which supplies the two
' editable fields. Every method that catches errors writes the message to the console and rethrows
' it with the method name at the front.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA

Namespace CRM.BusinessLayer

    Public Class CLS_CampainBAL

        ''' <summary>
        ''' Used as the book's Name in GetBookStructure, and also copied into the template's
        ''' Description.
        ''' </summary>
        Public Const BookName As String = "iCRM_Campain"

        ''' <summary>
        ''' Throws when Campain is Nothing. An Id of exactly 0 means the campaign is new, and the
        ''' method returns whatever Insert gives back. Any other Id, including a negative one, goes
        ''' to Update, and the method returns that same Id. For example, a campaign with Id 12 is
        ''' updated and 12 is returned.
        ''' </summary>
        Public Shared Function Save(ByVal Campain As CLS_CampainInfo) As Integer
            Try
                If Not Campain Is Nothing Then
                    If Campain.Id = 0 Then
                        Return CLS_CampainDAL.Insert(Campain)
                    Else
                        Call CLS_CampainDAL.Update(Campain)
                        Return Campain.Id
                    End If
                Else
                    Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If
            Catch ex As Exception
                Dim errMessage As String = String.Format("CamapainBAL.Save: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function

        Public Shared Function FindBy(ByVal Campain As CLS_CampainInfo) As List(Of CLS_CampainInfo)
            Return CLS_CampainDAL.FindBy(Campain)
        End Function

        Public Shared Function GetSimpleHelpTable() As DataTable
            Return CLS_CampainDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Defines the two form fields, Name and Description. The Y coordinates 5 and 25 stack them
        ''' vertically at the same X. Only Name is mandatory. Name allows 50 characters, while
        ''' Description allows 500 and is the only field given an explicit Width of 300.
        ''' </summary>
        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Try
                Dim FieldCollection As New CLS_Template_Field_Collection
                Dim Field As CLS_Template_Fields

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre de Campaña"
                    .Documentation = "En este campo se guarda el nombre de la campaña a la cual pertenecen ciertos ejecutivos."
                    .FieldName = "Name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Descripción de la Campaña"
                    .Documentation = "En este campo se guarda la descripción de la Campaña."
                    .FieldName = "Description"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                    .Width = 300
                End With
                FieldCollection.Add(Field)

                Return FieldCollection

            Catch ex As Exception
                Dim errMessage As String = String.Format("CamapainBAL.GetFieldCollection: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function

        ''' <summary>
        ''' Builds a new active book whose initial and current folio both start at 1. It records the
        ''' current login from gUsuario as LastUser, so gUsuario must be populated before this is
        ''' called. The template's Description is taken from the book name, and its fields come from
        ''' GetFieldCollectionStructure.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim PublicationResume As String = "Book para almacenar la configuración de campañas del CRM."

                Dim BookInfo As New CLS_BookInfo
                With BookInfo
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Campaña"
                    .Status = CLS_BookInfo.eStatus.Active
                End With

                Dim Template As New CLS_Template

                With Template
                    .Description = BookInfo.Name
                    .Fields = GetFieldCollectionStructure()
                End With

                Return New CLS_BookStructure(AssemblyName, BookInfo, PublicationResume, Template)

            Catch ex As Exception
                Dim errMessage As String = String.Format("CamapainBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function
    End Class

End Namespace
