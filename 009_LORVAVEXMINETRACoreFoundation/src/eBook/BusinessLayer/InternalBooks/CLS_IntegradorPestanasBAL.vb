' Business layer for the integrator's tab book. Each instance owns one CLS_IntegradorPestanasDAL,
' created in the constructor. Every lookup, report and save, and the connection string too, is
' delegated to that object. Save adds a Nothing check, chooses insert or update by Id, and rewraps
' any error with the method name. The IInternalBook members return the constant name, description
' and version, and GetTemplateFieldStruct builds the nine-field layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_IntegradorPestanasBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Propiedades del libro interno"

        ''' <summary>
        ''' Public constants, so the name and description can be read without an instance; the
        ''' properties below simply return them.
        ''' </summary>
        Public Const m_BookName As String = "iIntegradorPestanas"
        Public Const m_BookDescription As String = "Pestañas del Integrador"
        ''' <summary>
        ''' Assigned only in the constructor; every data member and ConnectionString go through this
        ''' one instance.
        ''' </summary>
        Private m_IntegradorPestanaDAL As CLS_IntegradorPestanasDAL
        Private Const m_Version As String = "3.6.6.0"
        Public Const m_FixedTableName As Boolean = True

#End Region

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Pass-through to the data-layer object; this class stores no connection string of its
        ''' own.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_IntegradorPestanaDAL.ConnectionString
            End Get
            Set(value As String)
                m_IntegradorPestanaDAL.ConnectionString = value
            End Set
        End Property

        Sub New()
            m_IntegradorPestanaDAL = New CLS_IntegradorPestanasDAL
        End Sub

        Public Function GetEntityObject(Id As Integer) As CLS_IntegradorPestanasInfo
            Return m_IntegradorPestanaDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' The data layer resolves the tab id from the integrator id and page name, including what
        ''' is returned when no tab matches.
        ''' </summary>
        Public Function GetTabId_ByIntregadorIdAndTabName(idIntegrador As Integer, PageName As String) As Integer
            Return m_IntegradorPestanaDAL.GetTabId_ByIntregadorIdAndTabName(idIntegrador, PageName)
        End Function

        Public Function Save(Additional As CLS_IntegradorPestanasInfo) As Integer

            ' The Nothing check runs before the Id test, so a missing argument raises this
            ' method's own message instead of a NullReferenceException.
            Try

                'Inserción o actualización
                If Additional IsNot Nothing Then
                    ' Id 0 means a new tab and is inserted; any other Id, for example 5, updates
                    ' the stored row. The integer returned is whatever the data layer's Insert or
                    ' Update gives.
                    If Additional.Id = 0 Then
                        Return m_IntegradorPestanaDAL.Insert(Additional)
                    Else
                        Return m_IntegradorPestanaDAL.Update(Additional)
                    End If
                Else
                    Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If

            Catch ex As Exception
                ' Every failure, whether from the Nothing check above or from the data layer, is
                ' logged and replaced by a new plain Exception. Its message is prefixed with the
                ' method name, and callers receive only that message text, not the original
                ' exception object.
                Dim mensaje As String = String.Format("CLS_IntegradorPestanasBAL.Save: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try
        End Function

        Public Function FindBy(Additional As CLS_IntegradorPestanasInfo) As List(Of CLS_IntegradorPestanasInfo)
            Return m_IntegradorPestanaDAL.FindBy(Additional)
        End Function

        ''' <summary>
        ''' Returns the data layer's DataTable as is; the by-configuration variant passes its id
        ''' through unchanged.
        ''' </summary>
        Public Function GetSimpleReport() As DataTable
            Return m_IntegradorPestanaDAL.GetSimpleReport
        End Function

        Public Function GetSimpleReportByIdConfig(idConfig As Integer) As DataTable
            Return m_IntegradorPestanaDAL.GetSimpleReportByIdConfig(idConfig)
        End Function

#Region "IInternalBook Members"

        ''' <summary>
        ''' Regresa la version del libro interno
        ''' </summary>
        ''' <value> Un string con la version del libro</value>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Columnas de las pestañas del integrador
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Literal True; m_FixedTableName is not consulted.
                Return True ''Es una tabla de columnas que esta determinada por el código
            End Get
        End Property


        ''' <summary>
        ''' Creates a new collection on each call with nine section-E fields at X 5. Y rises by 20
        ''' from 5 to 165 and TabIndex by 5 from 0 to 40. Every field is editable, and all except
        ''' PageDescription are mandatory. BaseField is 1, 2 and 3 on BookId, PageName and
        ''' RelationField, 0 on PageDescription, and unset on the rest. Numeric fields take letters
        ''' A to D in order except ViewId, whose Letter is not assigned; text fields get an empty
        ''' letter.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Dim Col As CLS_Template_Field_Collection = Nothing
            Try

                Col = New CLS_Template_Field_Collection

                'Se define el estándar de la Plantilla 
                '  tratar de no ir más allá de 10pt de interlinea 
                '  ni de 5pt de espacio entre las cajas

                Dim objCampos As New CLS_Template_Fields
                With objCampos
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id de Book"
                    .Documentation = "Campo en el cual se almacena el id del book que se utiliza para guardar información adicional para los clientes."
                    .FieldName = "BookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                Col.Add(objCampos)
                ' Clearing the local does not affect the object already added, because the
                ' collection holds its own reference and the next New creates a separate field.
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre Pagina"
                    .Documentation = "Campo en el cual se almacena el nombre a utilizar para la pagina que se crea para almacenar información adicional para el cliente."
                    .FieldName = "PageName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 5
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .BaseField = 0
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción Página"
                    .Documentation = "Campo en el cual se almacena la descripción a utilizar para la pagina que se crea para almacenar información adicional para el cliente."
                    .FieldName = "PageDescription"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 10
                    ' PageDescription is the only field given an explicit Width, and it also has
                    ' the largest Length, 500.
                    .Width = 300
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .BaseField = 3
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Campo Relación"
                    .Documentation = "Campo en el cual se almacena el nombre del campo que se utilizara para almacenar el id del cliente del cual se guardará información adicional."
                    .FieldName = "RelationField"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 15
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Tipo Relación"
                    .Documentation = "Campo en el cual se almacena el tipo de relación que se utilizará para ligar este book con el book principal de clientes."
                    .FieldName = "RelationType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "IdConfiguracion"
                    .Documentation = "Campo en el cual se almacena el Id de Configuracion a la cual pertenecen estas pestañas."
                    .FieldName = "IdConfiguracion"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 25
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id de Vista"
                    .Documentation = "Campo en el cual se almacena el id de la vista...."
                    .FieldName = "ViewId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 30
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Orden"
                    .Documentation = "Campo en el cual se almacena el orden de la pestaña."
                    .FieldName = "OrderIndex"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 35
                End With
                Col.Add(objCampos)
                objCampos = Nothing

                objCampos = New CLS_Template_Fields
                With objCampos
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "CampoPadreRelacional"
                    .Documentation = "Campo en el cual se almacena el campo del book con el que se relacionará la pestaña."
                    .FieldName = "CampoPadreRelacional"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 40
                End With
                Col.Add(objCampos)
                objCampos = Nothing


            Catch ex As Exception
                ' Logged and rethrown unchanged, unlike Save, which wraps the error; the caller
                ' never receives a partial collection.
                Console.WriteLine(String.Format("CLS_IntegradorPestanasBAL.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try

            Return Col
        End Function

#End Region
    End Class
End Namespace
