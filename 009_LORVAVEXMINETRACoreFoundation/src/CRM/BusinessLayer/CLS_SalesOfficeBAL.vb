' Business layer for sales offices. Save and FindBy delegate to CLS_SalesOfficeDAL, and
' GetSimpleHelpTable returns the lookup table. GetBookStructure assembles the "iCRM_SalesOffice"
' book from a CLS_BookInfo and a two-field template built by GetFieldCollectionStructure. The
' builders log errors to the console and rethrow a plain Exception carrying a method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    Public Class CLS_SalesOfficeBAL

        ''' <summary>
        ''' Used as the book's Name and copied into the template's Description.
        ''' </summary>
        Public Const BookName As String = "iCRM_SalesOffice"

#Region " Guarda los datos de una determinada oficina de ventas "

        ''' <summary>
        ''' Id 0 inserts and any other Id updates; the DAL's integer result is returned in both
        ''' cases. A Nothing office throws inside the Try. Errors are logged and rethrown with the
        ''' prefix "CLS_CoreBusiness_BAL.Save", which is the text to search for in console output.
        ''' </summary>
        Public Shared Function Save(ByVal SalesOffice As EntityObjects.CLS_SalesOfficeInfo) As Integer

            Try
                If SalesOffice IsNot Nothing Then
                    With SalesOffice
                        If .Id = 0 Then 'insert
                            Return DataLayer.CLS_SalesOfficeDAL.Insert(SalesOffice)
                        Else
                            'Update
                            Return DataLayer.CLS_SalesOfficeDAL.Update(SalesOffice)
                        End If
                    End With
                Else : Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_CoreBusiness_BAL.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#End Region

#Region " Busca las oficinas con los parámetros establecidos en la instancia de la clase SalesOfficeInfo "

        ''' <summary>
        ''' Delegates with no null check or error wrapping.
        ''' </summary>
        Public Shared Function FindBy(ByVal SalesOffice As EntityObjects.CLS_SalesOfficeInfo) As List(Of EntityObjects.CLS_SalesOfficeInfo)
            Return DataLayer.CLS_SalesOfficeDAL.FindBy(SalesOffice)
        End Function

#End Region

#Region " Obtenemos la información de las oficinas existentes para ser procesadas con un Help simple dentro del sistema "

        ''' <summary>
        ''' Passes the DAL table through unchanged for the simple help lookup.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_SalesOfficeDAL.GetSimpleHelpTable()
        End Function

#End Region

#Region " Obtenemos la colección de campos para el documento de oficinas de ventas "

        ''' <summary>
        ''' Builds two mandatory text fields at Coord_X 5: Name at Coord_Y 5 with TabIndex 0, then
        ''' Description at Coord_Y 25 with TabIndex 4. Neither sets BaseField. Errors are logged
        ''' under "CLS_SalesOfficeBAL.GetFieldCollection".
        ''' </summary>
        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Try
                Dim FieldColl As New CLS_Template_Field_Collection
                Dim Field As New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre Oficina"
                    .Documentation = "En este campo se guarda el nombre de la oficina a la cual pertenecen ciertos ejecutivos."
                    .FieldName = "Name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                FieldColl.Add(Field)

                ' A new instance is needed here, because reusing Field would overwrite the
                ' properties of the object just passed to Add.
                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Descripción de la oficina"
                    .Documentation = "En este campo se guarda la descripción de la oficna actual."
                    .FieldName = "Description"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    ' Description allows 500 characters and is the only field here given a Width.
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                    .Width = 300
                End With
                FieldColl.Add(Field)

                Return FieldColl

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_SalesOfficeBAL.GetFieldCollection: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Obtenemos la estructura con la cual se creará el book que va a contener la información de las oficinas "

        ''' <summary>
        ''' Folios start at 1 and LastUser is read from the global gUsuario, so a user must be set
        ''' before this is called. The AssemblyName argument is forwarded unchanged to
        ''' CLS_BookStructure together with the book, the fixed description text and the template.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                'Primero obtenemos la estructura del book en el cual se va a guardar la información de las oficinas de ventas
                Dim desc As String = "Book para almacenar la configuración de oficinas del CRM."
                Dim Book As New eBook.EntityObjects.CLS_BookInfo
                With Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Oficinas de ventas"
                    .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Activo
                End With
                Dim Template As New CLS_Template
                With Template
                    .Description = Book.Name
                    .Fields = GetFieldCollectionStructure()
                End With

                Return New CLS_BookStructure(AssemblyName, Book, desc, Template)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_SalesOfficeBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
