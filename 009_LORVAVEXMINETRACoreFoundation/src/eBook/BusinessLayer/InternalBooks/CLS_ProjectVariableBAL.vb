' Manages project variables, which are values keyed by program, section and variable name. A
' data-layer object created in the constructor does the storage and also holds the connection
' string. Save first runs ConfigurationIsValid, then inserts when Id is 0 and otherwise updates.
' It returns -1 when an update changes no rows, and it re-raises any failure with an "Error en
' Save" prefix. CreateNewAccountingProjectVariables uses Save to write the current month and year
' for a section code, then updates the related process alert. The IInternalBook members report
' fixed metadata and a ten-field editing layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_ProjectVariableBAL
        Inherits CLS_InternalBook

        Implements IInternalBook

        ''' <summary>
        ''' Created in the constructor; every CRUD method and ConnectionString go through this
        ''' instance.
        ''' </summary>
        Private m_ProjectVariableDAL As DataLayer.InternalBooks.CLS_ProjectVariableDAL
        ''' <summary>
        ''' Unlike the program-parameters book, these constants are private, so the interface
        ''' properties are the only way to read them.
        ''' </summary>
        Private Const m_BookName As String = "iProjectVariables"
        Private Const m_BookDescription As String = "Variables del Proyecto"
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True

#Region "Property Implementation"

        ''' <summary>
        ''' The value is kept only in the data-layer object, so reading or writing it needs the
        ''' constructor to have run first.
        ''' </summary>
        Public Overloads Property ConnectionString As String
            Set(value As String)
                m_ProjectVariableDAL.ConnectionString = value
            End Set
            Get
                ConnectionString = m_ProjectVariableDAL.ConnectionString
            End Get
        End Property

#End Region

#Region " Class Constructor "
        Public Sub New()
            MyBase.New()
            m_ProjectVariableDAL = New DataLayer.InternalBooks.CLS_ProjectVariableDAL
        End Sub

#End Region

#Region "CRUD Methods"

        ''' <summary>
        ''' The Integer Id is narrowed with CShort, so an Id outside -32768 to 32767 raises an
        ''' OverflowException before the data layer is called.
        ''' </summary>
        Public Function GetProjectVariable(ByVal Id As Integer) As CLS_ProjectVariableInfo
            Return m_ProjectVariableDAL.GetProjectVariable(CShort(Id))
        End Function

        Public Function GetAllProjectVariables() As List(Of CLS_ProjectVariableInfo)
            Return m_ProjectVariableDAL.GetAllProjectVariables()
        End Function

        ''' <summary>
        ''' Fails by throwing an exception whose message names the first missing value. It returns
        ''' True only when all checks pass. Only Nothing is rejected, so empty strings pass. Checks
        ''' run in a fixed order: the object, then program, section, variable type and variable
        ''' name.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal ProjectVariableInfo As CLS_ProjectVariableInfo) As Boolean
            If ProjectVariableInfo Is Nothing Then
                Throw New Exception("No recibí un objeto ProjectVariableInfo")
            End If

            If ProjectVariableInfo.ProgramName Is Nothing Then
                Throw New Exception("No recibí el nombre del programa de la variable")
            End If

            If ProjectVariableInfo.SectionName Is Nothing Then
                Throw New Exception("No recibí el nombre de la sección de la variable")
            End If


            If ProjectVariableInfo.VariableType Is Nothing Then
                Throw New Exception("No recibí el tipo que tiene la variable")
            End If

            If ProjectVariableInfo.VariableName Is Nothing Then
                Throw New Exception("No recibí el nombre de la variable")
            End If

            Return True
        End Function

        ''' <summary>
        ''' Example: Id 0 returns the result of Insert. Id 7 with one row updated returns 7, while
        ''' Id 7 with no row updated returns -1. Any exception, validation errors included, comes
        ''' back as a new Exception with "Error en Save: " before the original message. The original
        ''' exception type is not kept.
        ''' </summary>
        Public Function Save(ByVal ProjectVariableInfo As CLS_ProjectVariableInfo) As Short
            Try
                If ConfigurationIsValid(ProjectVariableInfo) Then
                    If ProjectVariableInfo.Id = 0 Then
                        Return m_ProjectVariableDAL.Insert(ProjectVariableInfo)
                    Else
                        ' The affected-row count is narrowed to Short, and only a positive count
                        ' counts as success.
                        Dim NumRowCount As Short = CShort(m_ProjectVariableDAL.Update(ProjectVariableInfo))
                        If NumRowCount > 0 Then
                            ' CShort on the Id means an Id beyond Short range throws here, and the
                            ' catch below rewraps it.
                            Return CShort(ProjectVariableInfo.Id)
                        Else
                            Return -1
                        End If
                    End If
                Else
                    Return -1
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("Error en Save: {0}", ex.Message)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' The data layer's result is narrowed to Short before it is returned to the caller.
        ''' </summary>
        Public Function Delete(Id As Short) As Short

            Return CShort(m_ProjectVariableDAL.DeleteProjectVariable(Id))

        End Function

        ''' <summary>
        ''' Looks up a single variable by its full three-part key, rather than by Id.
        ''' </summary>
        Public Function GetProjectVariable(ByVal ProgramName As String, ByVal SectionName As String, ByVal VariableName As String) As CLS_ProjectVariableInfo

            Return m_ProjectVariableDAL.GetProjectVariable(ProgramName, SectionName, VariableName)

        End Function


        'CreateNewAccountingProjectVariables
        Public Function CreateNewAccountingProjectVariables(ByVal Code As String) As Integer
            ' Writes two variables under program "MINETRA" with the given code as the section
            ' name. MesProceso gets the current local month and AnioProceso the current year, so
            ' on a date in March of year Y it saves 3 and Y. Each Save result is ignored. A Save
            ' that throws stops the sequence before the later writes and the alert update.
            Try

                Dim ProjectVariableInfo = New CLS_ProjectVariableInfo()
                With ProjectVariableInfo
                    .ProgramName = "MINETRA"
                    .SectionName = Code
                    .VariableName = "MesProceso"
                    .NumeroValue = Now.Date.Month
                End With
                Me.Save(ProjectVariableInfo)

                ProjectVariableInfo = New CLS_ProjectVariableInfo()
                With ProjectVariableInfo
                    .ProgramName = "MINETRA"
                    .SectionName = Code
                    .VariableName = "AnioProceso"
                    .NumeroValue = Now.Date.Year
                End With
                Me.Save(ProjectVariableInfo)


                'Actualizamos las alertas de proceso.
                Dim BOAlertasConfig As New CLS_AlertasConfigBAL
                ' The alert name is built from the code; for example, code "01" gives "01- Mes
                ' Proceso". The code is also passed on separately with the program name.
                BOAlertasConfig.UpdateProcessMonth(String.Format("{0}- Mes Proceso", Code), "MINETRA", Code)

            Catch ex As Exception
                ' Only the message is carried into the new exception, so the original exception
                ' type is lost to callers.
                Throw New Exception(ex.Message)
            End Try
        End Function
#End Region


#Region "IProcess Implementation"

        ''' <summary>
        ''' All the IInternalBook metadata properties return the private constants, so the values
        ''' are the same for every instance.
        ''' </summary>
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Version = m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                FixedHeaderTable = m_FixedTableName
            End Get
        End Property


        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                BookName = m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                BookDescription = m_BookDescription
            End Get
        End Property
        ''' <summary>
        ''' Lays out ten fields. SectionName shares the top row with ProgramName, and the rest sit
        ''' at X = 5 every 20 units from Y = 25 to 165. TabIndex rises by 4 per field from 4 onward.
        ''' Only the first entry sets BaseField. ProgramName, VariableName and VariableType are
        ''' marked mandatory.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim MyCol As CLS_Template_Field_Collection = Nothing
            Dim MyFieldInfo As CLS_Template_Fields
            Try
                MyCol = New CLS_Template_Field_Collection

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Programa: "
                    .FieldName = "ProgramName"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 100
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    ' X = 150 with Y = 5 places the section field on the same row as the program
                    ' field, to its right.
                    .Coord_X = 150
                    .Coord_Y = 5
                    .Description = "Seccion: "
                    .FieldName = "SectionName"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 2
                    .Width = 50
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Variable: "
                    .FieldName = "VariableName"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                    .Width = 100
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo Variable: "
                    .FieldName = "VariableType"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    ' This field is shown read-only but is still marked mandatory, so its value
                    ' has to come from somewhere other than user typing.
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Tipo Valor: "
                    .FieldName = "ValueType"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                    .Width = 112
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Valor Clave: "
                    .FieldName = "ClaveValue"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                    .Width = 112
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    ' The longest field at 1000, and it sets no Width, unlike most entries around
                    ' it.
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Valor Texto: "
                    .FieldName = "TextoValue"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                MyCol.Add(MyFieldInfo)

                ' The only NUMERO field in this layout, and the only one given a Letter, "A".
                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Valor Numero: "
                    .FieldName = "NumeroValue"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                    .Width = 112
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Valor Fecha: "
                    .FieldName = "FechaValue"
                    .FieldType = "FECHA"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                    .Width = 200
                End With
                MyCol.Add(MyFieldInfo)

                MyFieldInfo = New CLS_Template_Fields
                With MyFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Valor Archivo: "
                    .FieldName = "FileValue"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                    .Width = 112
                End With
                MyCol.Add(MyFieldInfo)

                ' The result is returned by assigning to the function name rather than with a
                ' Return statement.
                GetTemplateFieldStruct = MyCol

            Catch ex As Exception
                ' Writes the failure to the console with a method prefix, then rethrows, so
                ' callers still see the exception.
                Console.WriteLine(String.Format("CLS_Process.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try
        End Function
#End Region

    End Class

End Namespace
