' Defines the two-field template for the book named "RH_Aut_Prof", which is exposed through
' getBookName and BookName. GetTemplateFieldStruct returns a new collection on each call, and
' errors are logged and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_AUT_PROF
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Aut_Prof"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Nomina"
                .FieldName = "ClaveNomina"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' Both fields are mandatory CLAVE fields of Length 50 at Coord_X 5. They are placed 20
            ' units apart on Coord_Y (5, 25), with TabIndex 0 then 4.
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Password"
                .FieldName = "Password"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4

            End With
            fld_col.Add(fld)

            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name before the exception is
            ' rethrown to the caller.
            Console.WriteLine("CLS_RH_AUT_PROF.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
