' Describes the input layout of the book named IND_AN_PREPA as a fixed list of eight field
' descriptors, which GetTemplateFieldStruct builds from scratch on each call. The shared
' getBookName and the instance BookName return the same constant, so a caller holding either the
' type or an instance gets the same identifying name. The name and structure methods are declared
' Overloads Shared, so they hide same-signature base members rather than overriding them. No state
' is kept between calls.
Imports System.Data.SqlClient

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Utilerias

Namespace eBook.BusinessLayer
Public Class CLS_IND_AN_PREPA
    Inherits CLS_InternalBook

#Region " Campos "
    ''' <summary>
    ''' Public constant, so it can be read without an instance; both name accessors return it
    ''' unchanged.
    ''' </summary>
    Public Const m_BookName As String = "IND_AN_PREPA"
#End Region

#Region "Propiedades "
    ''' <summary>
    ''' If the base class declares a getBookName with this signature, a call through a
    ''' CLS_InternalBook reference binds to that one rather than to this one.
    ''' </summary>
    Public Overloads Shared Function getBookName() As String
        Return (m_BookName)
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get

    End Property
#End Region

#Region "Estructura"
    ''' <summary>
    ''' Builds a new collection on every call, so a caller may change the result without affecting
    ''' later calls. Key and text fields sit in a column at X=5, and numeric fields sit in a column
    ''' at X=305. Each column steps down 20 in Y (5, 25, 45, 65). TabIndex rises by 4 per field,
    ''' from 0 to 28, in the order the fields are added, left column first.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim collTemplateStruct As CLS_Template_Field_Collection = Nothing
        Try

            collTemplateStruct = New CLS_Template_Field_Collection
                
            ' Each later descriptor is a fresh instance assigned to this variable before its With
            ' block, so every Add stores a distinct object instead of eight references to the last
            ' settings.
            Dim objTemplateField As New CLS_Template_Fields

            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Semana"
                    .FieldName = "ClaveSemana"
                    .FieldType = "CLAVE"
                    ' Key and text fields are the mandatory ones; key fields use Length 50.
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
            End With
                
            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave Anio"
                    .FieldName = "ClaveAnio"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
            End With

            collTemplateStruct.Add(objTemplateField)


            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Zona"
                .FieldName = "zona"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Text fields get Length 250, five times the 50 used for keys and numbers.
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Campus"
                .FieldName = "campus"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "Admitidos anio anterior"
                .FieldName = "AdmAnt"
                .FieldType = "NUMERO"
                ' The four NUMERO fields are optional and are the only ones with a non-empty
                ' Letter, taking A to D down the right column (A at Y=5, D at Y=65).
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 305
                .Coord_Y = 25
                .Description = "Admitidos anio actual"
                .FieldName = "AdmAct"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 305
                .Coord_Y = 45
                .Description = "Inscritos anio anterior"
                .FieldName = "InsAnt"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With

            collTemplateStruct.Add(objTemplateField)

            objTemplateField = New CLS_Template_Fields
            With objTemplateField
                .Coord_X = 305
                .Coord_Y = 65
                .Description = "Inscritos anio actual"
                .FieldName = "InsAct"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "D"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
            End With

            collTemplateStruct.Add(objTemplateField)
            
        Catch ex As Exception
            ' Logs the method name and message, then rethrows, so the caller never receives a
            ' partly filled collection.
            Console.WriteLine("CLS_IND_AN_PREPA.GetTemplateFieldStruct: " & ex.Message)
            Throw ex

        End Try

        ' Reached only when no exception occurred, so the collection holds all eight descriptors.
        Return collTemplateStruct

    End Function
#End Region

End Class
End Namespace
