' Describes the three-field layout of the book RH_Prof_Email_Sist: two CLAVE keys, ClaveProfesor
' and ClaveTipoEmail, followed by an Email text field, and all three are flagged mandatory. The
' name constant is exposed through both the shared getBookName and the instance BookName, and
' GetTemplateFieldStruct returns a newly built field collection on each call.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    Public Class CLS_RH_PROF_EMAIL : Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Prof_Email_Sist"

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
        ''' Shadows hides any inherited member of the same name, so
        ''' CLS_RH_PROF_EMAIL.GetTemplateFieldStruct() builds this list rather than the base
        ''' class's.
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
                    .Description = "Clave Tipo Email"
                    .FieldName = "ClaveTipoEmail"
                    .FieldType = "CLAVE"
                    ' This second CLAVE field is flagged mandatory along with the professor key,
                    ' so both key fields carry isMandatory True.
                    .isMandatory = True
                    .Length = 50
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
                    .Description = "Email"
                    .FieldName = "Email"
                    .FieldType = "TEXTO"
                    ' Unlike the text fields in the other books here, Email is flagged mandatory;
                    ' its Y of 45 and TabIndex of 8 continue the steps of 20 and 4 from the two
                    ' keys.
                    .isMandatory = True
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
                ' Logs the failure with a prefix naming this class and then rethrows, so the
                ' caller gets the exception instead of an incomplete list.
                Console.WriteLine("CLS_RH_Prof_Email.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

        End Function

    End Class
End Namespace
