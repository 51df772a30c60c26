Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Business layer of the CRM general configuration (book CRM_GeneralConfig): the next client
    ''' code and whether clients are replicated to the hotels' front systems.
    ''' </summary>
    Public Class CLS_GeneralConfigBAL

        Public Const BookName As String = DataLayer.CLS_GeneralConfigDAL.BookName

        Public Shared Function GetEntityObject() As EntityObjects.CLS_GeneralConfigInfo
            Return DataLayer.CLS_GeneralConfigDAL.GetEntityObject()
        End Function

        ''' <summary>
        ''' Id 0 marks a new record and goes to Insert; any other Id goes to Update.
        ''' </summary>
        Public Shared Function Save(ByVal GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer
            Try
                If GeneralCfg Is Nothing Then Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                If GeneralCfg.Id = 0 Then Return DataLayer.CLS_GeneralConfigDAL.Insert(GeneralCfg)
                Return DataLayer.CLS_GeneralConfigDAL.Update(GeneralCfg)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_GeneralConfigBAL.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' The book with its two fields: ClientNextCode (text) and FrontReplication (1 replicates).
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim BookObj As New CLS_BookInfo With {.ActualFolio = 1, .InitialFolio = 1, .LastUser = gUsuario.Login, .Name = BookName,
                                                  .Description = "Configuración General del CRM", .Status = 0}
            Dim Fields As New CLS_Template_Field_Collection
            Fields.Add(New CLS_Template_Fields With {.FieldName = "ClientNextCode", .Description = "Siguiente clave de cliente", .FieldType = "TEXTO", .SectionType = "E"c,
                                                      .Length = 50, .Coord_X = 5, .Coord_Y = 5, .TabIndex = 0, .Width = 112})
            Fields.Add(New CLS_Template_Fields With {.FieldName = "FrontReplication", .Description = "Replicar al front", .FieldType = "NUMERO", .SectionType = "E"c,
                                                      .Letter = "A", .Coord_X = 5, .Coord_Y = 25, .TabIndex = 4, .Width = 112})
            Dim Template As New CLS_Template With {.Description = BookObj.Name, .Fields = Fields}
            Return New CLS_BookStructure(AssemblyName, BookObj, "Book para almacenar la configuración general del CRM.", Template)
        End Function

    End Class

End Namespace
