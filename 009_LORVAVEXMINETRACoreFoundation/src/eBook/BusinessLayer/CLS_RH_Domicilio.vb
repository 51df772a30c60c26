' Defines the record layout of the book RH_Domicilio_Sist as a list of ten field descriptors, each
' giving a position, label, field name, type, mandatory flag and length. The book name is one
' constant, and the shared getBookName and the instance BookName property both return it.
' GetTemplateFieldStruct builds a new collection on every call, so each caller gets its own list
' and the class keeps no state between calls. Only the ClaveDomicilio key is flagged mandatory;
' all the other fields are optional text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    Public Class CLS_RH_Domicilio
        Inherits CLS_InternalBook

        ''' <summary>
        ''' A Public Const is copied into each assembly that references it when that assembly
        ''' compiles, so renaming the book also means rebuilding those callers.
        ''' </summary>
        Public Const m_BookName As String = "RH_Domicilio_Sist"

        'Constructor
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Shared so callers can get the name from the class without an instance; it returns the
        ''' same constant as BookName.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        'Read Only property
        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property


        ''' <summary>
        ''' Shadows hides any same-named member inherited from CLS_InternalBook, so the list built
        ''' depends on the class named in the call: CLS_RH_Domicilio.GetTemplateFieldStruct() runs
        ''' this version, while a call through the base class name does not.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim fldList As CLS_Template_Field_Collection = Nothing

            Try
                ' The collection is created inside the Try, so if building any field fails, no
                ' partly filled list is returned.
                fldList = New CLS_Template_Field_Collection

                Dim tmpTmpltFld As New CLS_Template_Fields
                'inicio de la componente
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Domicilio"
                    .FieldName = "ClaveDomicilio"
                    .FieldType = "CLAVE"
                    ' ClaveDomicilio is the only CLAVE-typed field and the only mandatory one in
                    ' this book; it comes first, at (5, 5) with TabIndex 0.
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                fldList.Add(tmpTmpltFld)

                'Fin de Componente
                tmpTmpltFld = New CLS_Template_Fields
                With tmpTmpltFld
                    .Coord_X = 5
                    ' Every field keeps Coord_X at 5, and each one moves Coord_Y down by 20 and
                    ' TabIndex up by 4, so the field at zero-based position n sits at Y = 5 + 20n
                    ' with TabIndex 4n; Calle, at n = 1, gets Y 25 and TabIndex 4.
                    .Coord_Y = 25
                    .Description = "Calle"
                    .FieldName = "Calle"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' Calle, Colonia, Municipio, Estado, Pais and TelefonoFijo get Length 250,
                    ' while the key, the two house numbers and Celular get 50.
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
                    .Description = "Numero Interior"
                    .FieldName = "NumeroInterior"
                    .FieldType = "TEXTO"
                    .isMandatory = False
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
                    .Description = "Numero Exterior"
                    .FieldName = "NumeroExterior"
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
                    .Description = "Colonia"
                    .FieldName = "Colonia"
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
                    .Description = "Municipio"
                    .FieldName = "Municipio"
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
                    .Description = "Estado"
                    .FieldName = "Estado"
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
                    .Description = "Pais"
                    .FieldName = "Pais"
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
                    .Description = "Telefono Fijo"
                    .FieldName = "TelefonoFijo"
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
                    ' Celular is the tenth and last field, n = 9, so its Y is 5 + 20 × 9 = 185 and
                    ' its TabIndex is 4 × 9 = 36; a field appended after it would come next at Y
                    ' 205 and TabIndex 40.
                    .Coord_Y = 185
                    .Description = "Celular"
                    .FieldName = "Celular"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                fldList.Add(tmpTmpltFld)


                'Return the list for the structure of fields
                Return fldList

            Catch ex As Exception
                ' The failure is written to the console, prefixed with the class and method name,
                ' and then rethrown, so callers still see the exception and never receive a
                ' partial list.
                Console.WriteLine("CLS_RH_Domicilio.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
