' Describes a fixed internal book for a positions table. The IInternalBook properties return a
' constant name, description and version, and GetTemplateFieldStruct builds the header layout the
' book is shown with. The class itself holds no data-access objects.
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_Position
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Table name reported through BookName.
        ''' </summary>
        Const m_BookName As String = "TabPuess_Sistema"
        Const m_BookDescription As String = "Tabla de Puestos"
        Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns a literal True and does not read m_FixedTableName, so changing that constant
        ''' leaves this property unchanged.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds four mandatory, read-only header-section (E) fields: the key TabPues_Id, then
        ''' CvePuess, despuess and Nivel as text. They sit in one column at X 5 with Y from 5 to 65
        ''' in steps of 20, their tab order runs from 0 to 12 in steps of 4, and none has a column
        ''' letter. Any error is written to the console and rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Retorno As BusinessLayer.CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateArray As New BusinessLayer.CLS_Template_Field_Collection
                Dim AField As New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id"
                    .FieldName = "TabPues_Id"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave"
                    .FieldName = "CvePuess"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción"
                    .FieldName = "despuess"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Nivel"
                    .FieldName = "Nivel"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                TemplateArray.Add(AField)

                Retorno = TemplateArray
            Catch ex As Exception
                Console.WriteLine("CLS_Position.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return Retorno
        End Function

    End Class
End Namespace
