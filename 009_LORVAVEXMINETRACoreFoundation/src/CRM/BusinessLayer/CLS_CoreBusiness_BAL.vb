' Business layer for a company's lines of business ("giros"). Save chooses insert or update by Id,
' and FindBy and GetSimpleHelpTable pass straight to the data layer. GetBookStructure describes an
' eBook with a single text field. GetOrCreateHelp looks up that book by BookName and then finds or
' creates a help entry described "AYUDA-Giro" that is bound to the book's header table. The book
' must already be registered for GetOrCreateHelp to return a help key.
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace CRM.BusinessLayer
Public Class CLS_CoreBusiness_BAL
    ''' <summary>
    ''' GetBookStructure and GetOrCreateHelp both use this name, so the help lookup finds the book
    ''' that the structure defines.
    ''' </summary>
    Public Const BookName As String = "iCRM_CoreBusiness"

    ''' <summary>
    ''' Función que actualiza o inserta el Objeto CoreBusiness pasado por referencia.
    ''' </summary>
    ''' <param name="CoreBusiness">Objeto que contiene los valores que se deben actualizar o insertar.</param>
    ''' <returns>Id o Cantidad de elementos.</returns>
    Public Shared Function Save(CoreBusiness As CLS_CoreBusiness_Info) As Integer
        Try
            If (CoreBusiness IsNot Nothing) Then
                ' New rows return Insert's result as the Id; existing rows return whatever Update
                ' returns, so the meaning of the return value depends on the branch.
                If (CoreBusiness.Id = 0) Then
                    Return CLS_CoreBusiness_DAL.Insert(CoreBusiness)
                Else
                    Return CLS_CoreBusiness_DAL.Update(CoreBusiness)
                End If
            Else
                Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
            End If
        Catch ex As Exception
            ' Failures are logged to the console and thrown again as a new Exception carrying only
            ' the prefixed message.
            Dim s As String
            s = String.Format("CLS_CoreBusiness_BAL.Save: {0}", ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function

    ''' <summary>
    ''' Función que busca el objeto pasado por referencia en la DB.
    ''' </summary>
    ''' <param name="CoreBusiness">Objeto de búsqueda.</param>
    ''' <returns>Lista de los objetos encontrados.</returns>
    Public Shared Function FindBy(CoreBusiness As CLS_CoreBusiness_Info) As List(Of CLS_CoreBusiness_Info)
        Return CLS_CoreBusiness_DAL.FindBy(CoreBusiness)
    End Function

    ''' <summary>
    ''' Método que regresa los giros de la base de datos para cargarlo en los catálogos.
    ''' </summary>
    ''' <returns>DataTable.</returns>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return CLS_CoreBusiness_DAL.GetSimpleHelpTable()
    End Function

    Public Shared Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
        Try
            Dim Desc As String = "Book para almacenar los posibles giros de una empresa."
            Dim MyCLS_BookInfo As New CLS_BookInfo
            With MyCLS_BookInfo
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = gUsuario.Login
                .Name = BookName
                .Description = "Giros"
                .Status = 0
            End With
            Dim MyCLS_Template_Fields_Collection As New CLS_Template_Field_Collection
            Dim MyCLS_Template_Fields As New CLS_Template_Fields
            ' Has a single mandatory text field of length 100; its FieldName "CoreBusiness" is the
            ' same column that GetOrCreateHelp sets as Field1 of the help entry.
            With MyCLS_Template_Fields
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Giro"
                .Documentation = "Giro"
                .FieldName = "CoreBusiness"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            MyCLS_Template_Fields_Collection.Add(MyCLS_Template_Fields)

            Dim MyCLS_Template As New eBOOK.BusinessLayer.CLS_Template
            With MyCLS_Template
                .Description = MyCLS_BookInfo.Name
                .Fields = MyCLS_Template_Fields_Collection
            End With

            Dim cls_bs As New CLS_BookStructure(AssemblyName, MyCLS_BookInfo, Desc, MyCLS_Template)
            Return cls_bs
        Catch ex As Exception
            Dim s As String
            s = String.Format("CRM.GetCoreBusinessBookStructure: {0}", ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function


    ''' <summary>
    ''' Método que regresa la clave de ayuda para la búsqueda de Giros.
    ''' </summary>
    ''' <returns>TabId / 0</returns>
    Public Shared Function GetOrCreateHelp() As Integer
        Try
            Dim BL As New CLS_Conf_Bloq
            ' TableName is derived from the same BookName, so the help entry points at this book's
            ' header table.
            Dim BookId As Integer = BL.GetBookId(BookName)
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            ' If BookId is 0 or less, nothing is assigned to the function name, so the function
            ' returns the Integer default of 0.
            If (BookId > 0) Then
                Dim HELP As New eBOOK.DataLayer.CLS_HELP
                Dim Filter As New CLS_TabEstInfo
                ' Only Description is set for the search; if several entries match, the first
                ' one's Id is used.
                Filter.Description = "AYUDA-Giro"
                Dim list As List(Of CLS_TabEstInfo) = HELP.FindBy(Filter)
                If (list IsNot Nothing AndAlso list.Count > 0) Then
                    GetOrCreateHelp = list(0).Id
                Else
                    ' The same Filter object is filled in and inserted, so the new entry keeps
                    ' Description "AYUDA-Giro" and later calls find it instead of creating
                    ' another. The code is "AF4-" plus the book Id; for example, BookId 12 gives
                    ' "AF4-12".
                    With Filter
                        .Field1 = "CoreBusiness"
                        .Code = String.Format("AF4-{0}", BookId.ToString())
                        .Header1 = "Giro"
                        .TableName = TableName
                    End With
                    ' The result of HELP.Insert becomes the return value.
                    GetOrCreateHelp = HELP.Insert(Filter)
                End If
            End If
        Catch ex As Exception
            Dim s As String
            s = String.Format("CLS_CoreBusiness_BAL.GetOrCreateHelp: {0}", ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function

End Class
End Namespace
