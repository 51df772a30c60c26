' Defines the layout for an academic training record: mandatory professor, level and program keys,
' then optional fields for a completion flag, institution, campus, start and end dates, cedula
' number, specialty key and two proof documents. GetTemplateFieldStruct builds a fresh collection
' per call. It lays the first ten fields in one column and the last two in a second column.
Namespace eBook.BusinessLayer
Public Class CLS_RH_FORMACION_ACADEMICA
    Inherits CLS_InternalBook

    ''' <summary>
    ''' This constant is Private, unlike the public constants in the sibling books, so getBookName
    ''' and BookName are the only ways to read it from outside the class.
    ''' </summary>
    Private Const m_BookName As String = "RH_Form_Acad_Sist"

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
    ''' The first column uses X 5 with Y = 5 + 20*(k-1) for the kth field, ending at ClaveEsp with Y
    ''' 185. The second column moves to X 305 and restarts Y at 5 and 25. TabIndex ignores the
    ''' column change and keeps climbing by 4, from 0 to 36 in the first column and then 40 and 44
    ''' in the second, so tab order finishes the first column before the second.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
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

            ' The variable suffixes do not follow the Add order: aTemplateField_5 is added third,
            ' and _3, _6, _9, _4 and _7 come after it. The order of collection.Add calls, not the
            ' variable names, fixes the order of the collection.
            Dim aTemplateField_5 As New CLS_Template_Fields
            With aTemplateField_5
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Clave Programa"
                .FieldName = "ClavePrograma" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 8
            End With
            collection.Add(aTemplateField_5)

            ' Terminado is a plain TEXTO field of length 50. The description names S/N as the
            ' values, but nothing in this method restricts the field to them.
            Dim aTemplateField_3 As New CLS_Template_Fields
            With aTemplateField_3
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Terminado S/N"
                .FieldName = "Terminado" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 12
            End With
            collection.Add(aTemplateField_3)

            ' ClaveInst is optional here, while the same FieldName is mandatory in
            ' CLS_RH_EXP_ACAD.
            Dim aTemplateField_6 As New CLS_Template_Fields
            With aTemplateField_6
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Clave Institucion"
                .FieldName = "ClaveInst" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 16
            End With
            collection.Add(aTemplateField_6)

            Dim aTemplateField_9 As New CLS_Template_Fields
            With aTemplateField_9
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Campus"
                .FieldName = "Campus" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 20
            End With
            collection.Add(aTemplateField_9)

            ' These FECHA fields use length 50, while the FECHA fields of CLS_RH_EMP_PROFESOR use
            ' 250.
            Dim aTemplateField_4 As New CLS_Template_Fields
            With aTemplateField_4
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Fecha Inicio"
                .FieldName = "FechaInicio" : .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 24
            End With
            collection.Add(aTemplateField_4)

            Dim aTemplateField_7 As New CLS_Template_Fields
            With aTemplateField_7
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Fecha Fin"
                .FieldName = "FechaFin" : .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 28
            End With
            collection.Add(aTemplateField_7)

            Dim aTemplateField_8 As New CLS_Template_Fields
            With aTemplateField_8
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Num Cedula"
                .FieldName = "NumCedula" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 32
            End With
            collection.Add(aTemplateField_8)


            ' The Description reads Especialidad, but the FieldName is ClaveEsp, which matches the
            ' mandatory key of CLS_RH_Especialidades.
            Dim aTemplateField_10 As New CLS_Template_Fields
            With aTemplateField_10
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Especialidad"
                .FieldName = "ClaveEsp" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 36
            End With
            collection.Add(aTemplateField_10)

            ' This field starts the second column. A field added after Prob2 would take Y 45 and
            ' TabIndex 48 to keep the same steps.
            Dim aTemplateField_11 As New CLS_Template_Fields
            With aTemplateField_11
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "Doc Probatorio 1"
                .FieldName = "Prob1" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 40
            End With
            collection.Add(aTemplateField_11)

            Dim aTemplateField_12 As New CLS_Template_Fields
            With aTemplateField_12
                .Coord_X = 305
                .Coord_Y = 25
                .Description = "Doc Probatorio 2"
                .FieldName = "Prob2" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 44
            End With
            collection.Add(aTemplateField_12)


            local_return = collection
        Catch ex As Exception
            ' Errors are printed and rethrown, so the method either returns the full twelve-field
            ' collection or throws.
            Console.WriteLine("CLS_RH_Formacion_Academica.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
