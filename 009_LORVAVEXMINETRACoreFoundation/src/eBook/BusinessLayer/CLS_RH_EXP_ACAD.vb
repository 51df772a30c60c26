' Describes a record with three mandatory keys (professor, level and institution), three optional
' numeric counts for years, months and periods, and an optional period-type key.
' GetTemplateFieldStruct returns a freshly built collection on each call. The book name constant
' is reachable both statically and through the instance property.
Namespace eBook.BusinessLayer
Public Class CLS_RH_EXP_ACAD
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Exp_Acad_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Seven fields are laid out in one column at X 5, with Y advancing by 20 from 5 and TabIndex
    ''' by 4 from 0; the seventh field therefore sits at Y 125 with TabIndex 24.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection

            ' The three CLAVE fields at the top are the only mandatory ones in this layout.
            Dim aTemplateField_1 As New CLS_Template_Fields
            With aTemplateField_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Profesor"
                .FieldName = "ClaveProfesor" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 0
            End With
            collection.Add(aTemplateField_1)

            Dim aTemplateField_2 As New CLS_Template_Fields
            With aTemplateField_2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Nivel"
                .FieldName = "ClaveNivel" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 4
            End With
            collection.Add(aTemplateField_2)

            ' ClaveInst is mandatory here, while the field with the same FieldName in
            ' CLS_RH_FORMACION_ACADEMICA is optional.
            Dim aTemplateField_3 As New CLS_Template_Fields
            With aTemplateField_3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Clave Institucion"
                .FieldName = "ClaveInst" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 8
            End With
            collection.Add(aTemplateField_3)

            ' The NUMERO fields are the only ones in this file with a non-empty Letter, taking A,
            ' B and C in the order they are added; every other field sets Letter to an empty
            ' string.
            Dim aTemplateField_4 As New CLS_Template_Fields
            With aTemplateField_4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Num Anios"
                .FieldName = "NumAnios" : .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 12
            End With
            collection.Add(aTemplateField_4)

            Dim aTemplateField_5 As New CLS_Template_Fields
            With aTemplateField_5
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Num Meses"
                .FieldName = "NumMeses" : .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 16
            End With
            collection.Add(aTemplateField_5)

            Dim aTemplateField_6 As New CLS_Template_Fields
            With aTemplateField_6
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Num Periodos"
                .FieldName = "NumPeriodos" : .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 20
            End With
            collection.Add(aTemplateField_6)

            ' ClaveTipoPer is the last field and the only optional CLAVE field in this layout.
            Dim aTemplateField_7 As New CLS_Template_Fields
            With aTemplateField_7
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Clave Tipo Periodos"
                .FieldName = "ClaveTipoPer" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 24
            End With
            collection.Add(aTemplateField_7)

            local_return = collection
        Catch ex As Exception
            Console.WriteLine("CLS_RH_Exp_Acad.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
