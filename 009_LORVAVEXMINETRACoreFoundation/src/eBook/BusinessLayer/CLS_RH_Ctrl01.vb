' Supplies the field template for the book named RH_Ctrl01. A constant name is returned by both a
' shared function and an instance property. A shared builder returns five text field descriptors
' made from literals. They form one column at X 5, with Y stepping by 20 from 5 to 85 and TabIndex
' stepping by 4 from 0 to 16.
Namespace eBook.BusinessLayer
Public Class CLS_RH_Ctrl01
    Inherits CLS_InternalBook
    ''' <summary>
    ''' Both getBookName and BookName return this constant, so the two always agree.
    ''' </summary>
    Public Const m_BookName As String = "RH_Ctrl01"

    Public Sub New()

    End Sub

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Creates a new collection on every call. On failure it writes the class-qualified message to
    ''' the console and rethrows, so any value it returns is the filled collection and never
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Dim l_Return As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
        Try
            Dim l_Columns As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim l_Column As New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Master Book Id"
                .FieldName = "MasterBookId"
                ' Every field in this list is TEXTO and has a blank Letter.
                .FieldType = "TEXTO"
                ' The first four descriptors are mandatory; only AuxExpression, the last one
                ' added, is optional.
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Slave Book Id"
                .FieldName = "SlaveBookId"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Page Name"
                .FieldName = "PageName"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Length is 50 for the two id fields and 250 for PageName and both expression
                ' fields.
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Relation Expression"
                .FieldName = "RelExpression"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Auxiliary Expression"
                .FieldName = "AuxExpression"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            l_Columns.Add(l_Column)

            l_Return = l_Columns
        Catch ex As Exception
            ' The prefix ties the console line to this class before the exception propagates to
            ' the caller.
            Console.WriteLine("CLS_RH_Ctrl01.GetTemplateFieldStruct: " + ex.Message)
            Throw ex
        End Try

        Return l_Return
    End Function

End Class
End Namespace
