' Describes a record made of two mandatory keys, a company key and an address key, as a collection
' of template field definitions. The shared GetTemplateFieldStruct builds a fresh collection on
' every call. The book name constant is exposed both statically through getBookName and per
' instance through BookName, so either route yields the same string.
Namespace eBook.BusinessLayer
Public Class CLS_RH_EMP_DOMICILIO
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_EmpDom_Sist"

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
    ''' Fields are added in screen order: both sit at X 5, with Y stepping by 20 (5, 25) and
    ''' TabIndex by 4 (0, 4). Any exception is written to the console and rethrown, so the Nothing
    ''' held in local_return is never actually returned.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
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
                .Description = "Clave Domicilio"
                .FieldName = "ClaveDomicilio" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 4
            End With
            collection.Add(aTemplateField_2)

            local_return = collection
        Catch ex As Exception
            Console.WriteLine("CLS_RH_Emp_Domicilio.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
