' Describes the input layout of the book named IND_CONF_HIST3 as four mandatory text field
' descriptors in one column, which GetTemplateFieldStruct rebuilds on each call. getBookName and
' BookName return the same constant, and the Overloads Shared members hide matching base members
' rather than overriding them.
Imports System.Data.SqlClient

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Utilerias

Namespace eBook.BusinessLayer
Public Class CLS_IND_CONF_HIST3
    Inherits CLS_InternalBook

#Region " Campos "
    ''' <summary>
    ''' Public constant returned as is by both name accessors.
    ''' </summary>
    Public Const m_BookName As String = "IND_CONF_HIST3"
#End Region

#Region "Propiedades "
    Public Overloads Shared Function getBookName() As String
        Return (m_BookName)
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get

    End Property
#End Region

#Region "Estructura"
    ''' <summary>
    ''' Returns a new collection each call. Fields sit at X=5, with Y starting at 45 and stepping 20
    ''' to 105. The zona and campus entries carry the same positions, length and TabIndex as in the
    ''' IND_AN books.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim collTemplateStruct As CLS_Template_Field_Collection = Nothing
        Try

            collTemplateStruct = New CLS_Template_Field_Collection
                
            ' Each later field is a new instance, so the four Adds store four distinct objects.
            Dim objTemplateField As New CLS_Template_Fields

            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Zona"
                    .FieldName = "zona"
                    .FieldType = "TEXTO"
                    ' All four fields are TEXTO, mandatory, Length 250, with empty Letter.
                    .isMandatory = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
            End With
                
            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Campus"
                    .FieldName = "campus"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
            End With

            collTemplateStruct.Add(objTemplateField)


            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Nivel Educ"
                .FieldName = "nivel"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Categoria"
                .FieldName = "categoria"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                ' TabIndex steps by 2 here rather than 4, yet the sequence 8, 12, 16, 18 still
                ' rises in the same order as Y.
                .TabIndex = 18
            End With

            collTemplateStruct.Add(objTemplateField)

            
        Catch ex As Exception
            ' Logs and rethrows, so no partial collection reaches the caller.
            Console.WriteLine("CLS_IND_CONF_HIST3.GetTemplateFieldStruct: " & ex.Message)
            Throw ex

        End Try

        ' Reached only when all four descriptors were added.
        Return collTemplateStruct

    End Function
#End Region

End Class
End Namespace
