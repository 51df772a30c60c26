' Defines the layout for a company record: a mandatory company key followed by optional trade
' name, legal name, RFC and ClaveGiro fields. A shared builder creates the collection anew on each
' call. The book name is exposed identically through the shared function and through the instance
' property.
Namespace eBook.BusinessLayer
Public Class CLS_RH_Empresa
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Empresa_Sist"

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
    ''' Five fields share one column at X 5, with Y running 5, 25, 45, 65, 85 and TabIndex running
    ''' 0, 4, 8, 12, 16, which keeps the 20 and 4 steps used by the other books here.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
            ' ClaveEmpresa is the only mandatory field, and the same FieldName appears in
            ' CLS_RH_EMP_DOMICILIO and CLS_RH_EMP_PROFESOR.
            Dim aTemplateField_1 As New CLS_Template_Fields
            With aTemplateField_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Empresa"
                .FieldName = "ClaveEmpresa" : .FieldType = "CLAVE"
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
                .Description = "Nombre Comercial"
                .FieldName = "NombreComercial" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 4
            End With
            collection.Add(aTemplateField_2)

            Dim aTemplateField_3 As New CLS_Template_Fields
            With aTemplateField_3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Razon Social"
                .FieldName = "RazonSocial" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 8
            End With
            collection.Add(aTemplateField_3)


            ' RFC is a TEXTO field but is limited to length 50, whereas the two name fields get
            ' 250.
            Dim aTemplateField_4 As New CLS_Template_Fields
            With aTemplateField_4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "RFC"
                .FieldName = "RFC" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 12
            End With
            collection.Add(aTemplateField_4)


            ' ClaveGiro matches the FieldName of the mandatory key in CLS_RH_Giro but is optional
            ' here.
            Dim aTemplateField_5 As New CLS_Template_Fields
            With aTemplateField_5
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Clave Giro"
                .FieldName = "ClaveGiro" : .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 16
            End With
            collection.Add(aTemplateField_5)

            local_return = collection
        Catch ex As Exception
            Console.WriteLine("CLS_RH_Empresa.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
