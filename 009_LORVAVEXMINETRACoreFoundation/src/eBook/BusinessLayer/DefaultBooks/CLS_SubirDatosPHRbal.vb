' Defines the field layout of the SubirDatosPHR template. GetTemplateFieldCollection creates a
' fresh collection and adds 47 field definitions in a fixed order, laid out in three columns at X
' 5, 300 and 600, with rows 20 units apart. The first column holds the CLAVE fields Anio, TipoInf,
' Cuenta, Depto and Sucursal, then Sal00 and Ene to Abr. The second holds May to Dic, Ini and
' UltFha, and the third holds CuentaDepto followed by the T, Saldo and TendMovtosMes fields.
' CLS_BookDatosPHRbal attaches this collection as the template of every PHR book it builds.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_SubirDatosPHRbal

        ''' <summary>
        ''' Same text as the literal looked up in CLS_sinfEF_BAL and the template description set in
        ''' CLS_BookDatosPHRbal. Those places use their own literals, so renaming the book means
        ''' changing all three.
        ''' </summary>
        Public Const BookName As String = "SubirDatosPHR"
        Private Const TemplateVersion As String = "3.6.7.1"

        ''' <summary>
        ''' Shared, so it is called without an instance. Each call builds a new collection, so a
        ''' caller that changes the result does not affect later calls.
        ''' </summary>
        Public Shared Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim lTempFieldColl As CLS_Template_Field_Collection

            lTempFieldColl = New CLS_Template_Field_Collection

            ' A single variable holds the field being built. Every block assigns a New object to
            ' it before setting properties, so a field already passed to Add is never overwritten
            ' by the next block. Dropping one of those New lines would change the previous field
            ' and add that same object again.
            Dim lTempField As CLS_Template_Fields
            lTempField = New CLS_Template_Fields
            With lTempField
                ' The first column starts at X 5, Y 5. Each later field in a column sits 20 units
                ' lower, so the nth field of a column is at Y = 5 + (n - 1) x 20.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Anio"
                .FieldName = "Anio"
                ' Six fields are CLAVE: the five at the top of this column plus CuentaDepto. Ini
                ' and TnombreMes are TEXTO, UltFha is FECHA, and the other 38 are NUMERO.
                .FieldType = "CLAVE"
                ' Every block repeats these settings: Hide and Read_Only False, Length 50, an
                ' empty Letter, SectionType E and Width 112. So no field is hidden or read-only,
                ' and only position, names, type and TabIndex change from block to block.
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                ' TabIndex climbs by 5 over the first five fields (5, 10, 15, 20, 25). From
                ' Sucursal on, every field keeps 25.
                .TabIndex = 5
                ' With Width 112, a field at X 5 ends at X 117, well left of column two at X 300.
                .Width = 112
            End With
            ' Add runs once per block, right after the With ends, so each field has all its
            ' properties set when it is handed to the collection.
            lTempFieldColl.Add(lTempField)

            ' Second row of column one: Y 25 = 5 + 1 x 20.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 25
                ' Description and FieldName differ only in case here (Tipoinf, TipoInf), so
                ' anything matching by FieldName must use TipoInf.
                .Description = "Tipoinf"
                .FieldName = "TipoInf"
                .FieldType = "CLAVE"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Cuenta and Depto take rows three and four, at Y 45 and 65, with TabIndex 15 and 20.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Cuenta"
                .FieldName = "Cuenta"
                .FieldType = "CLAVE"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Depto"
                .FieldName = "Depto"
                .FieldType = "CLAVE"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Sucursal is the last CLAVE field of column one, at Y 85 with TabIndex 25, the value
            ' all later fields share.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Sucursal"
                .FieldName = "Sucursal"
                .FieldType = "CLAVE"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' First NUMERO field, in row six at Y 105. Its Description sal00 is lower-case, while
            ' its FieldName is Sal00.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "sal00"
                .FieldName = "Sal00"
                ' NUMERO starts here; apart from Ini, TnombreMes, UltFha and CuentaDepto, every
                ' later field has this type.
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                ' TabIndex repeats 25 here and in every remaining block, so from Sucursal on the
                ' fields are not told apart by TabIndex.
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Ene to Abr fill rows seven to ten: Ene at Y 125, Feb at 145, Mar at 165 and Abr at
            ' 185.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Ene"
                .FieldName = "Ene"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Feb"
                .FieldName = "Feb"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Mar"
                .FieldName = "Mar"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Abr is the tenth and last field at X 5. Y 185 is also the lowest row used by column
            ' two.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Abr"
                .FieldName = "Abr"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Column two starts at X 300, back at Y 5, 295 units to the right of column one.
            lTempField = New CLS_Template_Fields
            With lTempField
                ' Each block carries its own X, so moving a column means editing every block in
                ' it.
                .Coord_X = 300
                .Coord_Y = 5
                ' Description Mayo and FieldName May differ, so code keyed by FieldName must use
                ' May.
                .Description = "Mayo"
                .FieldName = "May"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Jun through Dic follow in steps of 20: Jun at 25, Jul 45, Ago 65, Sep 85, Oct 105,
            ' Nov 125 and Dic 145.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 25
                .Description = "Jun"
                .FieldName = "Jun"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 45
                .Description = "Jul"
                .FieldName = "Jul"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 65
                .Description = "Ago"
                .FieldName = "Ago"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 85
                .Description = "Sep"
                .FieldName = "Sep"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Oct sits at Y 105 = 5 + 5 x 20, the sixth row of column two.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 105
                .Description = "Oct"
                .FieldName = "Oct"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 125
                .Description = "Nov"
                .FieldName = "Nov"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Dic, at Y 145, is the last NUMERO field of column two; its two remaining rows take
            ' other types.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 145
                .Description = "Dic"
                .FieldName = "Dic"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Ini is one of only two TEXTO fields, at Y 165.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 165
                .Description = "Ini"
                .FieldName = "Ini"
                .FieldType = "TEXTO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' UltFha is the only FECHA field. At Y 185 it ends column two with ten fields, the
            ' same count as column one.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 300
                .Coord_Y = 185
                .Description = "UltFha"
                .FieldName = "UltFha"
                .FieldType = "FECHA"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Column three starts at X 600, Y 5, with CuentaDepto, the only CLAVE field outside
            ' column one. This column holds 27 fields and reaches Y 525 = 5 + 26 x 20, well below
            ' the other two columns.
            lTempField = New CLS_Template_Fields
            With lTempField
                ' As in column two, this X value is repeated in each of the 27 blocks of the
                ' column.
                .Coord_X = 600
                .Coord_Y = 5
                .Description = "CuentaDepto"
                .FieldName = "CuentaDepto"
                .FieldType = "CLAVE"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' T00, Tmes, Tacu and TMesAnt take rows two to five, at Y 25 to 85. Each Description
            ' is a lower-case form of its FieldName.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 25
                .Description = "t00"
                .FieldName = "T00"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 45
                .Description = "tmes"
                .FieldName = "Tmes"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 65
                .Description = "tacu"
                .FieldName = "Tacu"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 85
                .Description = "tmesant"
                .FieldName = "TMesAnt"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' The second TEXTO field, at Y 105. Here the FieldName is TnombreMes with a lower-case
            ' n, while the Description is TNombreMes.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 105
                .Description = "TNombreMes"
                .FieldName = "TnombreMes"
                .FieldType = "TEXTO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' TBalance1 to TBalance3 take Y 125, 145 and 165; Description and FieldName match
            ' exactly in this group.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 125
                .Description = "TBalance1"
                .FieldName = "TBalance1"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 145
                .Description = "TBalance2"
                .FieldName = "TBalance2"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 165
                .Description = "TBalance3"
                .FieldName = "TBalance3"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' TResultados1 to TResultados3 follow at Y 185, 205 and 225, continuing the 20-unit
            ' step.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 185
                .Description = "TResultados1"
                .FieldName = "TResultados1"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 205
                .Description = "TResultados2"
                .FieldName = "TResultados2"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 225
                .Description = "TResultados3"
                .FieldName = "TResultados3"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Descriptions in this group contain spaces (Saldo OCTUBRE Ant) while FieldNames do
            ' not (SaldoOCTAnt), so the Description text cannot stand in for the field name here.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 245
                .Description = "Saldo OCTUBRE Ant"
                .FieldName = "SaldoOCTAnt"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Y 265 here and Y 285 in the next block complete the three Saldo...Ant fields.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 265
                .Description = "Saldo NOVIEMBRE Ant"
                .FieldName = "SaldoNOVAnt"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 285
                .Description = "Saldo DICIEMBRE Ant"
                .FieldName = "SaldoDICAnt"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' Twelve TendMovtosMes fields, with suffixes 01 to 12 and a leading zero, fill the
            ' rest of column three from Y 305 to Y 525.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 305
                .Description = "TendMovtosMes01"
                ' In all twelve TendMovtosMes blocks, Description matches FieldName exactly.
                .FieldName = "TendMovtosMes01"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 325
                .Description = "TendMovtosMes02"
                .FieldName = "TendMovtosMes02"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' TendMovtosMes03 is at Y 345 = 305 + 2 x 20; in general, suffix k sits at Y 305 + (k
            ' - 1) x 20.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 345
                .Description = "TendMovtosMes03"
                .FieldName = "TendMovtosMes03"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 365
                .Description = "TendMovtosMes04"
                .FieldName = "TendMovtosMes04"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 385
                .Description = "TendMovtosMes05"
                .FieldName = "TendMovtosMes05"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' TendMovtosMes06 is at Y 405, halfway through the group.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 405
                .Description = "TendMovtosMes06"
                .FieldName = "TendMovtosMes06"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 425
                .Description = "TendMovtosMes07"
                .FieldName = "TendMovtosMes07"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 445
                .Description = "TendMovtosMes08"
                .FieldName = "TendMovtosMes08"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)

            ' TendMovtosMes09 is at Y 465 = 305 + 8 x 20.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 465
                .Description = "TendMovtosMes09"
                .FieldName = "TendMovtosMes09"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' TendMovtosMes10 is at Y 485; suffixes 10 to 12 need no padding zero.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 485
                .Description = "TendMovtosMes10"
                .FieldName = "TendMovtosMes10"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 505
                .Description = "TendMovtosMes11"
                .FieldName = "TendMovtosMes11"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' TendMovtosMes12 is the 47th and final field, at Y 525, the lowest point of the
            ' layout.
            lTempField = New CLS_Template_Fields
            With lTempField
                .Coord_X = 600
                .Coord_Y = 525
                .Description = "TendMovtosMes12"
                .FieldName = "TendMovtosMes12"
                .FieldType = "NUMERO"
                .Hide = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
            End With
            lTempFieldColl.Add(lTempField)


            ' At this point 47 fields have been added: 10 at X 5, 10 at X 300 and 27 at X 600.
            Return lTempFieldColl
        End Function
    End Class
End Namespace
