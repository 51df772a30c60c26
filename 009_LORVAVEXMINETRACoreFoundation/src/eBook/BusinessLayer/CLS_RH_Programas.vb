' Defines the three-field layout of the book RH_Prog_Sist: the mandatory CLAVE key ClavePrograma,
' then the optional NombreCorto and Descripcion text fields of Length 250. The fields are stacked
' in one column at X 5, with Y 5, 25 and 45 and TabIndex 0, 4 and 8. The book name is one constant
' returned by both getBookName and BookName, and GetTemplateFieldStruct builds a new collection on
' every call.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    Public Class CLS_RH_Programas : Inherits CLS_InternalBook

        ''' <summary>
        ''' A Public Const is copied into referencing assemblies when they compile, so changing it
        ''' requires rebuilding them.
        ''' </summary>
        Public Const m_BookName As String = "RH_Prog_Sist"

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
        ''' Shadows hides any same-named inherited member, so
        ''' CLS_RH_Programas.GetTemplateFieldStruct() builds this list rather than one from the base
        ''' class.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim fldList As CLS_Template_Field_Collection = Nothing

            Try
                fldList = New CLS_Template_Field_Collection

                Dim tmpTmpltFld As New CLS_Template_Fields
                'inicio de la componente
                With tmpTmpltFld
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Programa"
                    .FieldName = "ClavePrograma"
                    .FieldType = "CLAVE"
                    ' The key is the only mandatory field; CLS_RH_TIPOS_APOYO builds a layout of
                    ' the same shape, keyed by ClaveTipoApoyo instead.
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
                    .Description = "Nombre Corto"
                    .FieldName = "NombreCorto"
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
                    .Description = "Descripcion"
                    .FieldName = "Descripcion"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                fldList.Add(tmpTmpltFld)


                'Return the list for the structure of fields
                Return fldList

            Catch ex As Exception
                ' Logs the message with this class's name and rethrows, so callers get the
                ' exception and no partial list.
                Console.WriteLine("CLS_RH_Programas.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
