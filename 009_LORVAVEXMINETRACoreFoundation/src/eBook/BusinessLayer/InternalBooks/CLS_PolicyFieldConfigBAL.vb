' Describes the internal book behind the accounting-capture field configuration table: its name,
' description, version and the ten-field template its form is built from. Every field is read-only
' and placed in one column, 20 units apart vertically, with tab order stepping by 4. The members
' here only return constants or build the template, without touching data, and callers reach them
' through IInternalBook.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_PolicyFieldConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Private, unlike the public name constant in CLS_MesesBAL, so outside code reaches the
        ''' name only through BookName.
        ''' </summary>
        Private Const m_BookName As String = "dbCONF_CAPTURAScampos"
        Private Const m_Version As String = "3.6.5.3"
        ''' <summary>
        ''' Public, but FixedHeaderTable does not read it; that property returns its own literal
        ''' True.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

#Region "IBook members"

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                ' The description is a literal inside the getter, not a constant.
                Return "Campos de la Captura Contable"
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

#End Region

        Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Stays Nothing only if the collection constructor throws, and then the exception
            ' propagates anyway.
            Dim tfc As eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
            Try
                tfc = New eBOOK.BusinessLayer.CLS_Template_Field_Collection
                Dim tf As New CLS_Template_Fields
                ' All ten fields use Coord_X 5. The field at position N (counting from 0) sits at
                ' Coord_Y 5 + 20N with TabIndex 4N. For example, SECCION is N = 5, so Y is 105 and
                ' TabIndex is 20.
                With tf
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "IDCAPTURA"
                    .FieldName = "IDCAPTURA"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    ' Every field in this template sets Read_Only to True.
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "NOMBRECAMPO"
                    .FieldName = "NOMBRECAMPO"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    ' Letters A to E go, in order, to NOMBRECAMPO, BOOK, PLANTILLA, TIPOCAMPO and
                    ' IsIdCaptura; the other five fields have an empty Letter.
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "BOOK"
                    .FieldName = "BOOK"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "PLANTILLA"
                    .FieldName = "PLANTILLA"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "TIPOCAMPO"
                    .FieldName = "TIPOCAMPO"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "SECCION"
                    .FieldName = "SECCION"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "isGRUPO"
                    .FieldName = "isGRUPO"
                    ' The three flag fields isGRUPO, isABONO and isCARGO are declared TEXTO, not
                    ' NUMERO.
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "isABONO"
                    .FieldName = "isABONO"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 28
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "isCARGO"
                    .FieldName = "isCARGO"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 32
                End With
                tfc.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "isIdCaptura"
                    .FieldName = "IsIdCaptura"
                    .FieldType = "NUMERO"
                    ' The only optional field; the other nine are mandatory.
                    .isMandatory = False
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                tfc.Add(tf)

            Catch ex As Exception
                ' Log lines from this method start with CLS_CONFCAPTURA rather than this class's
                ' name, so search console output for that text. The same exception is then
                ' rethrown unwrapped.
                Console.WriteLine("CLS_CONFCAPTURA.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return tfc
        End Function


    End Class
End Namespace
