' Defines the record layout of the book RH_Profesor_Sist as twenty-six field descriptors:
' identifiers such as NumNomina, RFC and CURP, name parts, birth data, contact emails, and the
' CLAVE references ClaveECivil, ClaveNivel, ClaveEstRec and ClaveTab. The fields are laid out in
' three columns at X 5, 300 and 600. Each column fills ten rows from top to bottom before the next
' one starts, and TabIndex follows the same order. The book name is one constant exposed through
' the shared getBookName and the instance BookName. GetTemplateFieldStruct builds a new collection
' on each call and keeps no state.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Inherits CLS_InternalBook; the members declared here supply only this book's name and field
    ''' layout.
    ''' </summary>
    Public Class CLS_RH_Profesor : Inherits CLS_InternalBook

        ''' <summary>
        ''' A Public Const is copied into referencing assemblies when they compile, so renaming the
        ''' book means rebuilding every project that reads this constant.
        ''' </summary>
        Public Const m_BookName As String = "RH_Profesor_Sist"

        'Constructor
        Public Sub New()
            ' Adds nothing beyond the base constructor; any setup comes from CLS_InternalBook.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Shared so the name can be read without creating a book; it returns the same constant as
        ''' the BookName property.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        'Read Only property
        Public ReadOnly Property BookName() As String
            Get
                ' Instance view of the same constant, for code that holds a book object rather
                ' than the class.
                Return m_BookName
            End Get
        End Property


        ''' <summary>
        ''' Shadows hides any same-named inherited member, so
        ''' CLS_RH_Profesor.GetTemplateFieldStruct() builds this list, while a call made through
        ''' CLS_InternalBook would not reach it.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim fldList As CLS_Template_Field_Collection = Nothing

            Try
                ' Created inside the Try, so a failure on any of the twenty-six Add calls leaves
                ' nothing half-built to return.
                fldList = New CLS_Template_Field_Collection

                ' Each field gets its own new CLS_Template_Fields before its With block, so every
                ' entry added to fldList is set up from scratch and none starts from the previous
                ' field's values.
                Dim tmpTmpltFld As New CLS_Template_Fields
                'inicio de la componente
                With tmpTmpltFld
                    ' All first-column fields (n = 0 to 9) share Coord_X 5; the second column uses
                    ' 300 and the third uses 600.
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Profesor"
                    .FieldName = "ClaveProfesor"
                    .FieldType = "CLAVE"
                    ' ClaveProfesor is the only mandatory field in this book; every other entry,
                    ' including the other CLAVE fields, is optional.
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' TabIndex 0 puts the key first; the Add order below matches ascending
                    ' TabIndex, so list position and tab order agree.
                    .TabIndex = 0
                End With
                fldList.Add(tmpTmpltFld)

                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    ' Position follows the field's zero-based index n: column c = n \ 10 picks X
                    ' from 5, 300 and 600, row r = n Mod 10 gives Y = 5 + 20r, and TabIndex is 4n;
                    ' NumNomina, at n = 1, gets X 5, Y 25 and TabIndex 4.
                    .Coord_Y = 25
                    .Description = "Num Nomina"
                    .FieldName = "NumNomina"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "RFC"
                    .FieldName = "RFC"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' RFC and CURP use Length 50, while the name fields, CURPDig and most other
                    ' free-text fields use 250.
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "CURP"
                    .FieldName = "CURP"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 85
                    ' CURPDig, FotoDig and CedulaDig are plain TEXTO fields with Length 250, the
                    ' same as the name fields.
                    .Description = "CURPDig"
                    .FieldName = "CURPDig"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Apellido 1"
                    .FieldName = "Apellido1"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Apellido 2"
                    .FieldName = "Apellido2"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Nombre 1"
                    .FieldName = "Nombre1"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                End With
                fldList.Add(tmpTmpltFld)

                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Nombre 2"
                    .FieldName = "Nombre2"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Fecha Nacimiento"
                    .FieldName = "FechaNac"
                    ' FechaNac is the only FECHA-typed field in the book; as n = 9 it closes the
                    ' first column, at Y 5 + 20 × 9 = 185 and TabIndex 36.
                    .FieldType = "FECHA"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    ' Nacionalidad opens the second column: n = 10 gives c = 1, so X is 300, and r
                    ' = 0, so Y is 5 again; its TabIndex is 40, one step of 4 after FechaNac.
                    .Coord_X = 300
                    .Coord_Y = 5
                    .Description = "Nacionalidad"
                    .FieldName = "Nacionalidad"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 25
                    .Description = "Acta Nacimiento"
                    ' ActaNac and Recomendo follow Nacionalidad down the second column at Y 25 and
                    ' 45, each with Length 250.
                    .FieldName = "ActaNac"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 44
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 45
                    .Description = "Quien lo recomendo"
                    .FieldName = "Recomendo"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 48
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 65
                    .Description = "Estado Civil"
                    .FieldName = "ClaveECivil"
                    ' ClaveECivil is a CLAVE field but optional, and its Length is 250, whereas
                    ' every other CLAVE field in the book uses 50.
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 52
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 85
                    .Description = "Nombre Conyuge"
                    ' NombreConyuge comes directly after ClaveECivil in both position and tab
                    ' order: Y 85 after 65, and TabIndex 56 after 52.
                    .FieldName = "NombreConyuge"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 56
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 105
                    .Description = "FotoDig"
                    .FieldName = "FotoDig"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 60
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 125
                    .Description = "Cedula Profesional"
                    .FieldName = "CedulaProf"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' CedulaProf has Length 50 like RFC and CURP, while CedulaDig in the next row
                    ' has 250.
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 64
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 145
                    .Description = "Cedula Dig"
                    .FieldName = "CedulaDig"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 68
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    .Coord_Y = 165
                    .Description = "Sexo"
                    .FieldName = "Sexo"
                    ' Sexo is free text with Length 50, not a CLAVE reference like ClaveECivil.
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 72
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 300
                    ' Email1 is the last field of the second column, n = 19, at Y 185 and TabIndex
                    ' 76; Email2 therefore starts the third column rather than following at Y 205.
                    .Coord_Y = 185
                    .Description = "Email1"
                    .FieldName = "Email1"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 76
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    ' Email2 opens the third column: n = 20 gives X 600, Y 5 and TabIndex 80.
                    .Coord_X = 600
                    .Coord_Y = 5
                    .Description = "Email2"
                    .FieldName = "Email2"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 80
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 600
                    .Coord_Y = 25
                    ' Description and FieldName differ here (Nivel Preferencia versus ClaveNivel),
                    ' as they do for Estado Civil and ClaveECivil and for Estatus Recontratacion
                    ' and ClaveEstRec, so a label cannot be turned into its field name just by
                    ' removing spaces.
                    .Description = "Nivel Preferencia"
                    .FieldName = "ClaveNivel"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 84
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 600
                    .Coord_Y = 45
                    .Description = "Estatus Recontratacion"
                    .FieldName = "ClaveEstRec"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 88
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 600
                    .Coord_Y = 65
                    .Description = "Comentario Estatus Recontratacion"
                    ' ComEstRec and ComTab each sit just after the CLAVE field whose description
                    ' they repeat, one row lower and one tab step later; for example, ClaveEstRec
                    ' is at Y 45 with TabIndex 88, and ComEstRec at Y 65 with TabIndex 92.
                    .FieldName = "ComEstRec"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 92
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 600
                    .Coord_Y = 85
                    .Description = "Clave Tabulador"
                    ' ClaveTab, like ClaveNivel and ClaveEstRec, is an optional CLAVE field with
                    ' Length 50; at n = 24 it sits at X 600, Y 85 and TabIndex 96.
                    .FieldName = "ClaveTab"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 96
                End With
                fldList.Add(tmpTmpltFld)


                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 600
                    .Coord_Y = 105
                    .Description = "Comentario Tabulador"
                    .FieldName = "ComTab"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' ComTab is the last field, n = 25: column 2, row 5, so X 600, Y 5 + 20 × 5 =
                    ' 105 and TabIndex 100; the third column holds six fields, while the other two
                    ' fill rows down to Y 185.
                    .TabIndex = 100
                End With
                fldList.Add(tmpTmpltFld)


                'Return the list for the structure of fields
                Return fldList

            Catch ex As Exception
                ' Writes the failure to the console, prefixed with this class and method, then
                ' rethrows, so the caller sees the exception and never gets a partial list.
                Console.WriteLine("CLS_RH_Profesor.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
