' Business layer for market segments. Save and FindBy delegate to CLS_MarketSegmentDAL, and
' GetSimpleHelpTable supplies the lookup table. GetBookStructure assembles the book named by
' BookName from a CLS_BookInfo plus a template whose fields come from GetFieldCollectionStructure.
' The builders handle errors by writing to the console and rethrowing a plain Exception with a
' method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    Public Class CLS_MarketSegmentBAL

        ''' <summary>
        ''' Used as the book's Name and, through it, as the template's Description.
        ''' </summary>
        Public Const BookName As String = "iCRM_Segment"

#Region " Guarda los datos de una determinada Segmento de mercado "

        ''' <summary>
        ''' Id 0 inserts and returns the DAL's result. Otherwise Update runs and its return value is
        ''' ignored; the method returns the record's own Id instead. A Nothing argument throws
        ''' inside the Try and comes out wrapped with the "MarketSegmentBAL.Save" prefix.
        ''' </summary>
        Public Shared Function Save(ByVal Segment As EntityObjects.CLS_MarketSegmentInfo) As Integer

            Try
                If Segment IsNot Nothing Then
                    With Segment
                        If .Id = 0 Then 'insert
                            Return DataLayer.CLS_MarketSegmentDAL.Insert(Segment)
                        Else
                            'Update
                            DataLayer.CLS_MarketSegmentDAL.Update(Segment)
                            Return .Id
                        End If
                    End With
                Else : Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("MarketSegmentBAL.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

#End Region

#Region " Busca los segmentos de mercado con los parámetros establecidos en una instancia de la clase MarketSegmentInfo "

        ''' <summary>
        ''' Delegates with no null check or error wrapping.
        ''' </summary>
        Public Shared Function FindBy(ByVal Segment As EntityObjects.CLS_MarketSegmentInfo) As List(Of EntityObjects.CLS_MarketSegmentInfo)
            Return DataLayer.CLS_MarketSegmentDAL.FindBy(Segment)
        End Function

#End Region

#Region " Obtenemos la información de los segmentos existentes para ser procesados con un Help simple dentro del sistema "

        ''' <summary>
        ''' Returns the DAL table unchanged for use by the simple help lookup.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_MarketSegmentDAL.GetSimpleHelpTable()
        End Function

#End Region

#Region " Obtenemos la colección de campos para el documento de Segmentos de Mercado "

        ''' <summary>
        ''' Builds three fields stacked at Coord_X 5, at Coord_Y 5, 25 and 45, with TabIndex
        ''' stepping by 4 (0, 4, 8). Errors are logged under the prefix
        ''' "MarketSegmentBAL.GetFieldCollection", not the method's own name.
        ''' </summary>
        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Try
                Dim FieldColl As New CLS_Template_Field_Collection
                Dim Field As New CLS_Template_Fields
                With Field
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave"
                    .Documentation = "Clave correspondiente al Segmento de Mercado."
                    .FieldName = "Code"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                FieldColl.Add(Field)

                ' Field is re-created before each block; without this, the next block would
                ' overwrite the properties of the object just passed to Add.
                Field = New CLS_Template_Fields
                With Field
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .Documentation = "En este campo se guarda el nombre de del Segmento del Mercado."
                    .FieldName = "Name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                FieldColl.Add(Field)

                ' This third field sets no BaseField, unlike Code (1) and Name (2). It is the only
                ' one here given a Width (300), and it is optional with Length 500.
                Field = New CLS_Template_Fields
                With Field
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción"
                    .Documentation = "En este campo se guarda la descripción del Segmento de Mercado."
                    .FieldName = "Description"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                    .Width = 300
                End With
                FieldColl.Add(Field)

                Return FieldColl

            Catch ex As Exception
                Dim msg As String = String.Format("MarketSegmentBAL.GetFieldCollection: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region " Obtenemos la estructura con la cual se creará el book que va a contener la información de los segmentos de mercado "

        ''' <summary>
        ''' The book starts with ActualFolio and InitialFolio of 1 and is stamped with the current
        ''' global user's login, so gUsuario must be set before this is called. The template takes
        ''' the book's name as its description and a freshly built field collection. Both, together
        ''' with the description text and the caller's AssemblyName, go to the CLS_BookStructure
        ''' constructor.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                'Primero obtenemos la estructura del book en el cual se va a guardar la información de los segmentos de mercado
                Dim desc As String = "Book para almacenar la configuración de los Segmentos de Mercado."
                Dim Book As New eBook.EntityObjects.CLS_BookInfo
                With Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Segmento de Mercado"
                    .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Activo
                End With
                Dim Template As New CLS_Template
                With Template
                    .Description = Book.Name
                    .Fields = GetFieldCollectionStructure()
                End With

                Return New CLS_BookStructure(AssemblyName, Book, desc, Template)
            Catch ex As Exception
                Dim msg As String = String.Format("MarketSegmentBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
