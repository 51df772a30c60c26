' Declares a fixed book with a constant name and a three-field entry template. getBookName is
' shared and BookName needs an instance, yet both return the same constant. GetTemplateFieldStruct
' creates the template afresh per call, a mandatory key and then two optional free-text fields,
' returned in the order they are added.
Imports System
Imports System.Data.SqlClient
Imports system.xml
Imports system.xml.xpath
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

Public Class CLS_RH_ESTREC
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Single constant behind both accessors; changing it changes what both report.
    ''' </summary>
    Public Const m_BookName As String = "RH_EstRec_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function


    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property


    ''' <summary>
    ''' Positions follow a fixed grid: X is 5 for every field, Y rises 5, 25, 45 and TabIndex 0, 4,
    ''' 8, one field per Y value.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        GetTemplateFieldStruct = Nothing
        Try
            ' A new collection and new field objects are made each call, so a caller may alter the
            ' result without affecting later calls.
            Dim TemplateFieldCollection As New CLS_Template_Field_Collection
            Dim TemplateField As CLS_Template_Fields
            ' Key field: mandatory, Length 50, against 250 for the two text fields below.
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Estatus Recontratacion"
                .FieldName = "ClaveEstRec"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            TemplateFieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            TemplateFieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            TemplateFieldCollection.Add(TemplateField)

            Return TemplateFieldCollection

        Catch ex As Exception
            ' The console message carries this literal prefix; the exception is then rethrown to
            ' the caller.
            Console.WriteLine("CLS_RH_EstRec.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
