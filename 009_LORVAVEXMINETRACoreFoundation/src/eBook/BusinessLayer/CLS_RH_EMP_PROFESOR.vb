' Defines the field layout for a record keyed by a professor key and a company key, followed by
' seven optional fields: position, immediate supervisor, start and end dates, ClaveGiro, an
' expertise key and a contact phone. GetTemplateFieldStruct assembles a new collection per call.
' The book name is the same constant whether it is read through the shared getBookName or through
' the instance BookName property.
Namespace eBook.BusinessLayer
Public Class CLS_RH_EMP_PROFESOR
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_EmpProf_Sist"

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
    ''' Builds nine fields in one column at X 5, where the nth field gets Y = 5 + 20*(n-1) and
    ''' TabIndex = 4*(n-1); the ninth, TelContacto, therefore lands at Y 165 with TabIndex 32.
    ''' Fields are added in the same order as their Y and TabIndex values rise, so inserting one in
    ''' the middle means shifting every later Y and TabIndex to keep the 20 and 4 steps.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
            ' Only the two key fields are mandatory; every field after them sets isMandatory to
            ' False.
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

            ' ClaveEmpresa uses the same FieldName as the first field of CLS_RH_EMP_DOMICILIO and
            ' of CLS_RH_Empresa.
            Dim aTemplateField_2 As New CLS_Template_Fields
            With aTemplateField_2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Empresa"
                .FieldName = "ClaveEmpresa" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 4
            End With
            collection.Add(aTemplateField_2)

            Dim aTemplateField_3 As New CLS_Template_Fields
            With aTemplateField_3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Puesto"
                .FieldName = "Puesto" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 8
            End With
            collection.Add(aTemplateField_3)

            Dim aTemplateField_4 As New CLS_Template_Fields
            With aTemplateField_4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Jefe Inmediato"
                .FieldName = "JefeInmediato" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 12
            End With
            collection.Add(aTemplateField_4)

            ' Both date fields are typed FECHA but keep the 250 length used by the TEXTO fields
            ' here, unlike the 50 given to the CLAVE fields.
            Dim aTemplateField_5 As New CLS_Template_Fields
            With aTemplateField_5
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Fecha Ingreso"
                .FieldName = "FechaIngreso" : .FieldType = "FECHA"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 16
            End With
            collection.Add(aTemplateField_5)

            Dim aTemplateField_6 As New CLS_Template_Fields
            With aTemplateField_6
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Fecha Terminacion"
                .FieldName = "FechaTermino" : .FieldType = "FECHA"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 20
            End With
            collection.Add(aTemplateField_6)

            ' ClaveGiro and ClaveExpertise are optional CLAVE fields of length 50, and ClaveGiro
            ' shares its FieldName with the mandatory key field of CLS_RH_Giro.
            Dim aTemplateField_7 As New CLS_Template_Fields
            With aTemplateField_7
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Clave Giro"
                .FieldName = "ClaveGiro" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 24
            End With
            collection.Add(aTemplateField_7)

            Dim aTemplateField_8 As New CLS_Template_Fields
            With aTemplateField_8
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Clave Campo Expertise"
                .FieldName = "ClaveExpertise" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 28
            End With
            collection.Add(aTemplateField_8)

            Dim aTemplateField_9 As New CLS_Template_Fields
            With aTemplateField_9
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Telefono Contacto"
                .FieldName = "TelContacto" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 32
            End With
            collection.Add(aTemplateField_9)

            local_return = collection
        Catch ex As Exception
            Console.WriteLine("CLS_RH_Emp_Profesor.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
