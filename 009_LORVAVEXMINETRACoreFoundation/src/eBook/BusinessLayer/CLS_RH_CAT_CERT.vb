' Defines the field template for the book named "RH_CatCert_Sist", which getBookName and BookName
' both return. GetTemplateFieldStruct builds a new five-field collection on each call. The
' collection holds three CLAVE fields and two TEXTO fields, all at Coord_X 5. Errors are logged to
' the console and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_CERT
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_CatCert_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Each call returns a new collection, and nothing is cached between calls.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            ' Coord_Y advances by 20 (5 to 85) and TabIndex by 4 (0 to 16) across the five fields,
            ' in the order they are added.
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Cert"
                .FieldName = "ClaveCert"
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
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' ClaveTipoCert is the second mandatory field. It is added after the two text fields,
            ' so on a form it follows them in tab order (TabIndex 12).
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Clave Tipo Cert"
                .FieldName = "ClaveTipoCert"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' This field's Description is "Nivel" but its FieldName is "ClaveNivel". It is the
            ' only CLAVE field here that is not mandatory.
            With fld
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Nivel"
                .FieldName = "ClaveNivel"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

            End With
            fld_col.Add(fld)

            ' This point is reached only after all five Adds succeed; otherwise control goes to
            ' the Catch.
            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name, then rethrown so callers
            ' still see the error.
            Console.WriteLine("CLS_RH_CAT_CERT.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
