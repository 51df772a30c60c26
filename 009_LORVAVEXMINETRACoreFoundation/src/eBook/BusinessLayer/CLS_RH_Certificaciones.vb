' Defines the field template for the book registered as RH_Cert_Sist. A constant book name is
' exposed both through a shared function and through an instance property. A shared builder turns
' literal values into thirteen field descriptors inside a CLS_Template_Field_Collection. Nothing
' is read from storage, so every call to GetTemplateFieldStruct rebuilds the same descriptors. The
' form has two columns: ten fields at X 5 and three at X 305, each stepping 20 units down Y, with
' TabIndex rising by 4 in the order the fields are added.
Namespace eBook.BusinessLayer
Public Class CLS_RH_CERTIFICACIONES
    Inherits CLS_InternalBook
    ''' <summary>
    ''' Single source for the book name; both getBookName and the BookName property return this
    ''' constant, so changing it changes what both report.
    ''' </summary>
    Public Const m_BookName As String = "RH_Cert_Sist"

    ''' <summary>
    ''' The empty body still runs the parameterless CLS_InternalBook constructor implicitly.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Shared accessor so callers can read the name without creating an instance; it returns the
    ''' same value as BookName.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    ''' <summary>
    ''' Instance view of the same constant, for code that already holds the book object.
    ''' </summary>
    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Builds a new collection on every call, so a caller that edits the result does not change
    ''' what later calls return. The order of the Add calls is the order in the collection and
    ''' matches rising TabIndex: 0, 4, 8 up to 48 for 13 entries (12 steps of 4). On any exception
    ''' the message is written to the console with the class and method name and the exception is
    ''' thrown again.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        ' Holds Nothing only until the end of the Try block, where it receives the filled
        ' collection; the catch path never reaches the Return.
        Dim l_Return As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
        Try
            Dim l_Columns As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim l_Column As New CLS_Template_Fields
            With l_Column
                ' The first column starts at X 5, Y 5, and each following field sits 20 units
                ' lower, so the tenth field, CertificadoDig, lands at 5 + 9 × 20 = 185.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Profesor"
                .FieldName = "ClaveProfesor"
                .FieldType = "CLAVE"
                ' Four descriptors are mandatory here: ClaveProfesor, ClaveCert, OtraCert and
                ' ClaveTipoCert; every other one sets isMandatory False.
                .isMandatory = True
                .Length = 50
                ' Letter is blank for every field except the two NUMERO fields, Puntaje (A) and
                ' Duracion (B).
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            l_Columns.Add(l_Column)

            ' A fresh descriptor is created before each With block, so each Add receives its own
            ' object rather than one reused and re-filled.
            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Certificacion"
                .FieldName = "ClaveCert"
                .FieldType = "CLAVE"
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
                .Description = "Nombre Otra"
                .FieldName = "OtraCert"
                ' OtraCert is a CLAVE field with Length 250, while the other CLAVE fields in this
                ' list use 50.
                .FieldType = "CLAVE"
                .isMandatory = True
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
                .Description = "Fecha Inicio"
                .FieldName = "FechaInicio"
                ' FechaInicio and FechaFinal are the only FECHA fields, and both are optional.
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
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
                .Description = "Fecha Final"
                .FieldName = "FechaFinal"
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Empresa que la emite"
                .FieldName = "EmpresaEmite"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Instructor"
                .FieldName = "Instructor"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Clave Tipo Cert"
                .FieldName = "ClaveTipoCert"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Certificado S/N"
                .FieldName = "Certificado"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "CertificadoDig"
                .FieldName = "CertificadoDig"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                ' Second column: X jumps to 305 and Y restarts at 5, so Puntaje sits level with
                ' ClaveProfesor; TabIndex continues from 36 to 40 instead of restarting, so tab
                ' order finishes column one before entering column two.
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "Puntaje"
                .FieldName = "Puntaje"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 250
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 25
                .Description = "Duracion Hrs"
                .FieldName = "Duracion"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 45
                .Description = "Terminado S/N"
                .FieldName = "Terminado"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 48
            End With
            l_Columns.Add(l_Column)

            l_Return = l_Columns
        Catch ex As Exception
            Console.WriteLine("CLS_RH_Certificaciones.GetTemplateFieldStruct: " + ex.Message)
            ' A failure while building any descriptor aborts the whole template, so no partly
            ' filled collection reaches the caller.
            Throw ex
        End Try

        Return l_Return
    End Function

End Class
End Namespace
