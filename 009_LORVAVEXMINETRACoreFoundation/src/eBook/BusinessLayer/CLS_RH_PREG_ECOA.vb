' Defines a fixed book whose template holds five fields: two mandatory keys, a mandatory question
' text and two optional numeric bounds. The book name is one constant returned both by the shared
' getBookName and by the instance BookName property. GetTemplateFieldStruct builds the list fresh
' on each call and either returns it or logs and rethrows.
Imports System
Imports System.Data.SqlClient
Imports system.xml
Imports system.xml.xpath
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

Public Class CLS_RH_PREG_ECOA
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Public Const read by both accessors, so a single edit here changes the name everywhere in
    ''' this class.
    ''' </summary>
    Public Const m_BookName As String = "RH_PregECOA_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function


    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property


    ''' <summary>
    ''' Y steps by 20 (5, 25, 45, 65) and TabIndex by 4 (0 up to 16); the last two fields share the
    ''' same Y of 65.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' Presets the result, but the Try either returns the collection or rethrows, so Nothing is
        ' never handed back.
        GetTemplateFieldStruct = Nothing
        Try
            Dim TemplateFieldCollection As New CLS_Template_Field_Collection
            Dim TemplateField As CLS_Template_Fields

            ' First key: mandatory CLAVE, Length 50, at coordinates (5, 5).
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Periodo"
                .FieldName = "ClavePeriodo"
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
                .Description = "Clave Pregunta"
                .FieldName = "ClavePregunta"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            TemplateFieldCollection.Add(TemplateField)

            ' The only mandatory TEXTO field in this template, with Length 250.
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Texto Pregunta"
                .FieldName = "TextoPregunta"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            TemplateFieldCollection.Add(TemplateField)

            ' Lower bound: same Coord_X/Coord_Y (5, 65) as the upper bound below; the two differ
            ' here only by Letter "A"/"B", FieldName and TabIndex 12/16.
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Limite Inferior"
                .FieldName = "LimInferior"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            TemplateFieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Limite Superior"
                .FieldName = "LimSuperior"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            TemplateFieldCollection.Add(TemplateField)
            Return TemplateFieldCollection

        Catch ex As Exception
            ' Writes the prefixed message to the console and rethrows, so the failure still
            ' propagates.
            Console.WriteLine("CLS_RH_PREG_ECOA.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
