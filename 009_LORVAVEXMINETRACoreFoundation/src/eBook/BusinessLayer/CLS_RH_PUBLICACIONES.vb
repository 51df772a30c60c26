' Defines the six-field record layout of the book RH_Publica_Sist, keyed by ClaveProfesor and
' holding the fields Titulo, OtrosAutores, ClaveTipoPub, Anio and Liga. The book name is one
' constant, returned by both getBookName and BookName. GetTemplateFieldStruct assembles a fresh
' field collection each time it is called and keeps no state. Three fields are flagged mandatory:
' ClaveProfesor, Titulo and ClaveTipoPub.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    Public Class CLS_RH_PUBLICACIONES : Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Publica_Sist"

        'Constructor
        Public Sub New()
            MyBase.New()
        End Sub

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
        ''' Shadows hides any inherited member of the same name, so the layout returned depends on
        ''' the class named in the call, which for this class is the six-field list below.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim fldList As CLS_Template_Field_Collection = Nothing

            Try
                ' Created inside the Try, so a failure while adding fields leaves no partly built
                ' list to return.
                fldList = New CLS_Template_Field_Collection

                Dim tmpTmpltFld As New CLS_Template_Fields
                'inicio de la componente
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Profesor"
                    .FieldName = "ClaveProfesor"
                    .FieldType = "CLAVE"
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
                    .Coord_Y = 25
                    .Description = "Titulo"
                    .FieldName = "Titulo"
                    .FieldType = "TEXTO"
                    ' Titulo is the only mandatory TEXTO field here; OtrosAutores, Anio and Liga
                    ' are optional.
                    .isMandatory = True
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
                    .Description = "Otros Autores"
                    .FieldName = "OtrosAutores"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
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
                    .Description = "Clave Tipo Publicacion"
                    .FieldName = "ClaveTipoPub"
                    ' ClaveTipoPub is a second CLAVE field placed mid-form rather than first; as
                    ' the fourth field (n = 3) it gets Y 5 + 20 × 3 = 65 and TabIndex 4 × 3 = 12.
                    .FieldType = "CLAVE"
                    .isMandatory = True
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
                    .Description = "Anio"
                    .FieldName = "Anio"
                    ' Anio is declared TEXTO with Length 50, unlike the FECHA type given to
                    ' FechaNac in CLS_RH_Profesor.
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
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
                    .Description = "Liga"
                    .FieldName = "Liga"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' Liga, the last field at Y 105 and TabIndex 20, has Length 50 like the key
                    ' fields, while Titulo and OtrosAutores get 250.
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                fldList.Add(tmpTmpltFld)


                'Return the list for the structure of fields
                Return fldList

            Catch ex As Exception
                ' Writes the message to the console with this class's name as a prefix and
                ' rethrows, so callers get the exception rather than a partial list.
                Console.WriteLine("CLS_RH_PUBLICACIONES.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
