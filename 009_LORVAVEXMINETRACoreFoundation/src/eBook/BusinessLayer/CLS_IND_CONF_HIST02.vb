' Describes the input layout of the book named IND_CONF_HIST02 as five mandatory field descriptors
' stacked in one column, recreated on each call to GetTemplateFieldStruct. Its fields mirror
' IND_CONF_HIST01 except that the second key is ClaveColumna. The shared getBookName and the
' instance BookName return the same constant, and the Overloads Shared members hide matching base
' members.
Imports System.Data.SqlClient

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Utilerias

Namespace eBook.BusinessLayer
Public Class CLS_IND_CONF_HIST02
    Inherits CLS_InternalBook

#Region " Campos "
    ''' <summary>
    ''' Public constant both accessors return; it is readable without an instance.
    ''' </summary>
    Public Const m_BookName As String = "IND_CONF_HIST02"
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
    ''' Builds a fresh collection per call: X=5 for every field, Y 5, 25, 45, 65, 85, and TabIndex
    ''' 0, 4, 8, 12, 16 in the order of Add.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim collTemplateStruct As CLS_Template_Field_Collection = Nothing
        Try

            collTemplateStruct = New CLS_Template_Field_Collection
                
            ' Replaced by a new instance before each later With block, so entries never share an
            ' object.
            Dim objTemplateField As New CLS_Template_Fields

            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Tablero"
                    .FieldName = "ClaveTablero"
                    .FieldType = "CLAVE"
                    ' All five fields are mandatory with empty Letter; keys take Length 50.
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
            End With
                
            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave Columna"
                    .FieldName = "ClaveColumna"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' ClaveColumna is the one field that differs from IND_CONF_HIST01, where this
                    ' slot holds ClaveNivel.
                    .TabIndex = 4
            End With

            collTemplateStruct.Add(objTemplateField)


            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Nombre Campo"
                .FieldName = "NombreCampo"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' The single TEXTO field, Length 250.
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
                .Description = "Clave Book"
                .FieldName = "ClaveBook"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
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
                .Description = "Tipo Campo"
                .FieldName = "TipoCampo"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With

            collTemplateStruct.Add(objTemplateField)
            
        Catch ex As Exception
            ' Console log followed by rethrow; the caller gets the exception and no collection.
            Console.WriteLine("CLS_IND_CONF_HIST02.GetTemplateFieldStruct: " & ex.Message)
            Throw ex

        End Try

        ' Only reached after all five Adds complete.
        Return collTemplateStruct

    End Function
#End Region

End Class
End Namespace
