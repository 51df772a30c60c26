' Describes the fields of the book registered as RH_DesAcad_Sist, using the same shape as the
' other book classes: a constant name reachable through a shared function and an instance
' property, and a shared builder that returns forty field descriptors built from literals. The
' descriptors are placed in four columns, at X 5, 305, 500 and 600; Y starts at 5 in each and
' steps by 20, and TabIndex rises by 4 across the whole list, from 0 to 156, in the order of the
' Add calls. Four CLAVE fields open the list and are the only mandatory ones; the rest are
' optional NUMERO and TEXTO fields plus one optional CLAVE field, ClaveTab.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
Public Class CLS_RH_DESEMPENO_ACADEMICO
    Inherits CLS_InternalBook
    ''' <summary>
    ''' Shared by getBookName and BookName; changing it changes what both return.
    ''' </summary>
    Public Const m_BookName As String = "RH_DesAcad_Sist"
    ''' <summary>
    ''' The empty constructor still runs the parameterless CLS_InternalBook constructor implicitly.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Lets callers read the name without creating an instance.
    ''' </summary>
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    ''' <summary>
    ''' Per-instance read of the same constant.
    ''' </summary>
    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Builds and returns a fresh collection on every call, so callers can modify it without
    ''' affecting later calls. Any exception is logged to the console with the class and method name
    ''' and then thrown again, so the function returns only after every Add has succeeded. TabIndex
    ''' follows Add order: with 40 descriptors at steps of 4, the last is (40 − 1) × 4 = 156.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        ' Stays Nothing only until the Try block finishes; it is assigned after the last Add.
        Dim l_Return As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
        Try
            Dim l_Columns As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' A new descriptor object is created for each field before its With block fills it in,
            ' so no two Add calls receive the same instance.
            Dim l_Column As New CLS_Template_Fields
            With l_Column
                ' First column: X 5, Y from 5 to 185 in steps of 20, holding ten fields,
                ' ClaveProfesor through ExFinal.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Profesor"
                .FieldName = "ClaveProfesor"
                .FieldType = "CLAVE"
                ' The four CLAVE fields at the top (ClaveProfesor, ClaveCampus, ClavePeriodo,
                ' ClaveMateria) are the only mandatory descriptors in the list.
                .isMandatory = True
                .Length = 50
                ' Letter stays blank for the key fields; lettering begins with CalifECOA.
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
                .Description = "Clave Campus"
                .FieldName = "ClaveCampus"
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
                .Description = "Clave Periodo"
                .FieldName = "ClavePeriodo"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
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
                .Description = "Clave Materia"
                .FieldName = "ClaveMateria"
                .FieldType = "CLAVE"
                .isMandatory = True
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
                .Description = "Calif ECOA"
                .FieldName = "CalifECOA"
                ' From here the first column holds only optional NUMERO fields: CalifECOA,
                ' PromedioGrupo, NumAlumnos, NumAprobados, NumReprobados and ExFinal.
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Promedio Grupo"
                .FieldName = "PromedioGrupo"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            l_Columns.Add(l_Column)


            ' Example of the layout rule: NumAlumnos is the seventh descriptor (position 6
            ' counting from zero), so TabIndex is 6 × 4 = 24, and as the seventh in column one its
            ' Y is 5 + 6 × 20 = 125.
            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Num Alumnos"
                .FieldName = "NumAlumnos"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Num Aprobados"
                .FieldName = "NumAprobados"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "D"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Num Reprobados"
                .FieldName = "NumReprobados"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "E"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Examen Final Grupo"
                .FieldName = "ExFinal"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "F"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                ' Second column: X 305 and Y restarts at 5; TabIndex continues at 40 after
                ' ExFinal's 36, so tab order finishes the first column before entering this one.
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "Puntualidad"
                .FieldName = "Puntualidad"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "G"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 25
                .Description = "Asistencia"
                .FieldName = "Asistencia"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "H"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 45
                .Description = "Puntualidad Pasar Calif"
                .FieldName = "CalifPuntual"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "I"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 48
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 65
                .Description = "Horario Inicial"
                .FieldName = "HoraInicial"
                ' HoraInicial and HoraFinal are TEXTO rather than NUMERO, with Length 50 and no
                ' Letter.
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 52
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 85
                .Description = "Horario Final"
                .FieldName = "HoraFinal"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 56
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 105
                .Description = "Dias Semana"
                .FieldName = "DiasSemanas"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                ' DiasSemanas is the only TEXTO field in this list that carries a Letter.
                .Letter = "J"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 60
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 125
                .Description = "Tabulador"
                .FieldName = "ClaveTab"
                ' ClaveTab is the only CLAVE field that is optional.
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 64
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 145
                .Description = "Comentario Tabulador"
                .FieldName = "ComTab"
                .FieldType = "TEXTO"
                .isMandatory = False
                ' ComTab allows 250 and ComGen 500; every other descriptor in this list uses
                ' Length 50.
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 68
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 305
                .Coord_Y = 165
                .Description = "Comentario General"
                .FieldName = "ComGen"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 500
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 72
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                ' Calif01 closes the second column at Y 185. The numbered Calif fields take
                ' two-letter values in sequence, so Calif01 through Calif20 carry AA through AT.
                .Coord_X = 305
                .Coord_Y = 185
                .Description = "Calif01"
                .FieldName = "Calif01"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' No two lettered descriptors share a Letter; the values used are A to J, AA to AT
                ' and BA.
                .Letter = "AA"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 76
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                ' Third column: X 500 holds Calif02 to Calif10, nine fields at Y 5 to 165, with
                ' Calif01 sitting at the foot of column two instead.
                .Coord_X = 500
                .Coord_Y = 5
                .Description = "Calif02"
                .FieldName = "Calif02"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AB"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 80
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 25
                .Description = "Calif03"
                .FieldName = "Calif03"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AC"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 84
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 45
                .Description = "Calif04"
                .FieldName = "Calif04"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AD"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 88
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 65
                .Description = "Calif05"
                .FieldName = "Calif05"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AE"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 92
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 85
                .Description = "Calif06"
                .FieldName = "Calif06"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AF"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 96
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 105
                .Description = "Calif07"
                .FieldName = "Calif07"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AG"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 100
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 125
                .Description = "Calif08"
                .FieldName = "Calif08"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AH"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 104
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 145
                .Description = "Calif09"
                .FieldName = "Calif09"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AI"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 108
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 500
                .Coord_Y = 165
                .Description = "Calif10"
                .FieldName = "Calif10"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AJ"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 112
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                ' Fourth column: X 600 holds Calif11 to Calif20 at Y 5 to 185. Calif11 is the 30th
                ' descriptor (position 29), so its TabIndex is 29 × 4 = 116.
                .Coord_X = 600
                .Coord_Y = 5
                .Description = "Calif11"
                .FieldName = "Calif11"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AK"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 116
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 25
                .Description = "Calif12"
                .FieldName = "Calif12"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AL"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 120
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 45
                .Description = "Calif13"
                .FieldName = "Calif13"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AM"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 124
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 65
                .Description = "Calif14"
                .FieldName = "Calif14"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AN"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 128
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 85
                .Description = "Calif15"
                .FieldName = "Calif15"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AO"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 132
            End With
            l_Columns.Add(l_Column)
            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 105
                .Description = "Calif16"
                .FieldName = "Calif16"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AP"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 136
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 125
                .Description = "Calif17"
                .FieldName = "Calif17"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AQ"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 140
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 145
                .Description = "Calif18"
                .FieldName = "Calif18"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AR"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 144
            End With
            l_Columns.Add(l_Column)
            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 165
                .Description = "Calif19"
                .FieldName = "Calif19"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AS"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 148
            End With
            l_Columns.Add(l_Column)


            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                .Coord_Y = 185
                .Description = "Calif20"
                .FieldName = "Calif20"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "AT"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 152
            End With
            l_Columns.Add(l_Column)

            l_Column = New CLS_Template_Fields
            With l_Column
                .Coord_X = 600
                ' Opinaron sits one step below Calif20 at Y 205, so this column holds eleven
                ' fields and it is the only field placed below 185.
                .Coord_Y = 205
                .Description = "Opinaron"
                .FieldName = "Opinaron"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' Opinaron is lettered BA, outside the AA to AT run of the Calif fields; its
                ' TabIndex 156 is the highest in the list.
                .Letter = "BA"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 156
            End With
            l_Columns.Add(l_Column)

            ' Assigned only after all forty Add calls succeed.
            l_Return = l_Columns
        Catch ex As Exception
            Console.WriteLine("CLS_RH_DESEMPENO_ACADEMICO.GetTemplateFieldStruct: " + ex.Message)
            ' Rethrowing after the console write means a failure on any single descriptor aborts
            ' the whole template, and no partial collection is returned.
            Throw ex
        End Try
        Return l_Return
    End Function

End Class
End Namespace
