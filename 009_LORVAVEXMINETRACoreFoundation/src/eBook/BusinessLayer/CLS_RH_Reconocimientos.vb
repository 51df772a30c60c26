' Defines a fixed book with a constant name and a four-field template: a mandatory key, a name
' text, a date and a comment. getBookName works without an instance and BookName with one; both
' return the same constant. GetTemplateFieldStruct assembles a new collection per call and either
' returns it or logs and rethrows.
Imports System
Imports System.Data.SqlClient
Imports system.xml
Imports system.xml.xpath
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer

Public Class CLS_RH_RECONOCIMIENTOS
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Public Const shared by every instance; the only value either accessor returns.
    ''' </summary>
    Public Const m_BookName As String = "RH_Rec_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function


    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property


    ''' <summary>
    ''' Four fields at X 5: Y steps by 20 (5, 25, 45, 65) and TabIndex by 4 (0, 4, 8, 12), in the
    ''' order the fields are added.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' This preset result never escapes: each path returns the collection or rethrows.
        GetTemplateFieldStruct = Nothing
        Try
            ' A new collection per call, so callers can change it without touching any other
            ' caller's copy.
            Dim TemplateFieldCollection As New CLS_Template_Field_Collection
            Dim TemplateField As CLS_Template_Fields
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Profesor"
                .FieldName = "ClaveProfesor"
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
                .Description = "Nombre Reconocimiento"
                .FieldName = "NomRec"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            TemplateFieldCollection.Add(TemplateField)

            ' Date field: FieldType "FECHA" with Length 50, optional like the two text fields;
            ' only the key field is mandatory.
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Fecha recibido"
                .FieldName = "FechaRec"
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            TemplateFieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Comentario"
                .FieldName = "Comentario"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            TemplateFieldCollection.Add(TemplateField)

            Return TemplateFieldCollection

        Catch ex As Exception
            ' Logs the prefixed message to the console, then rethrows to the caller.
            Console.WriteLine("CLS_RH_Reconocimientos.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
