' Defines the internal book that links a subject key to a course key with an optional score, and
' exposes its fixed book name through a shared function and an instance property. The shared
' builder returns a new three-field layout on each call. The two keys are mandatory and sit above
' the score in tab order.
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Class CLS_RH_MAT_CUR
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Both name accessors read this constant, so static and instance callers resolve the same
    ''' book.
    ''' </summary>
    Public Const m_BookName = "RH_RelMatCur_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Fields go in at Coord_Y 5, 25, 45 and TabIndex 0, 4, 8. Any error is written to the console
    ''' and rethrown, so a normal return always carries the list.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim rtrn As CLS_Template_Field_Collection = Nothing

        Try
            Dim lista As New CLS_Template_Field_Collection

            Dim field_1 As New CLS_Template_Fields
            With field_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Materia"
                .FieldName = "ClaveMateria"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            lista.Add(field_1)

            Dim field_2 As New CLS_Template_Fields
            With field_2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Curso"
                .FieldName = "ClaveCurso"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            lista.Add(field_2)

            ' The score is the only NUMERO field in this layout and the only one with a non-empty
            ' Letter, set to A.
            Dim field_3 As New CLS_Template_Fields
            With field_3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Puntaje"
                .FieldName = "Puntaje"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            lista.Add(field_3)

            rtrn = lista
        Catch ex As Exception
            Console.WriteLine("CLS_RH_MAT_CUR.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try

        Return rtrn

    End Function

End Class
End Namespace
