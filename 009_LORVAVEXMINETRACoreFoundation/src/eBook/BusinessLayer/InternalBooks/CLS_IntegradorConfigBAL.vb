' Provides the business layer for integrator configuration records. Each instance owns one
' CLS_IntegradorConfigDAL, created in the constructor, and every data method plus the
' ConnectionString property forwards to it. Save chooses Insert or Update from the Id and returns
' the record's Id either way, with no field validation of its own. The IInternalBook members
' describe the book through constants and build the edit form. That form runs from the integrator
' key and name down to pairs of permission system and permission Id for the add, edit, delete,
' tracing and tools controls.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Inherits CLS_InternalBook and also lists IInternalBook itself, so the members marked
    ''' Implements here are the ones the interface calls reach.
    ''' </summary>
    Public Class CLS_IntegradorConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook


#Region "Constantes"

        'constantes del libro
        Public Const m_BookName As String = "iIntegradorConfig"
        ''' <summary>
        ''' Public constants can be read through the class name without an instance; the version
        ''' stays private and is reached only through Version.
        ''' </summary>
        Public Const m_BookDescription As String = "Configuracion de Integrador"
        Private Const m_Version As String = "3.6.6.2"
        Public Const m_FixedTableName As Boolean = True

#End Region

#Region "Propiedades Internas"
        ''' <summary>
        ''' Implementación de la data access layer
        ''' </summary>
        Private m_IntegradorConfigDAL As CLS_IntegradorConfigDAL

        ''' <summary>
        ''' Cadena de conexion hacia la data access layer
        ''' </summary>
        Property ConnectionString() As String
            Get
                ' The BAL keeps no copy of the connection string; both the getter and the setter
                ' go through the DAL created in New, so they need that instance to exist.
                Return m_IntegradorConfigDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_IntegradorConfigDAL.ConnectionString = Value
            End Set
        End Property


        '''Nombre de este programa
        Public Const ProgramName As String = "Integrador"

#Region "Propiedades"

        '''Nombre de la seccion principal
        Public Const PrincipalSectionName As String = "IntegradorPrincipal"
        '''Nombre de la seccion detalle
        Public Const DetalleSectionName As String = "IntegradorDetalle"

#End Region

#End Region

        ''' <summary>
        ''' Solo estoy usando un DAL para esta clase
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first. The DAL field is still Nothing during that call, so
            ' nothing invoked from the base constructor can use it.
            MyBase.New()

            ' Every data method and ConnectionString dereference this field, and nothing in this
            ' class reassigns it, so one DAL serves the whole life of the instance.
            m_IntegradorConfigDAL = New CLS_IntegradorConfigDAL
        End Sub

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property


        ''' <summary>
        ''' Guarda el objeto de módulos
        ''' </summary>
        ''' <param name="IntegradorConfigInfo">Objeto de tipo IntegradorConfigInfo a guardar</param>
        Public Function Save(ByVal IntegradorConfigInfo As CLS_IntegradorConfigInfo) As Integer
            ' Id 0 inserts and returns whatever Insert gives back. Any other Id runs Update,
            ' ignores its return and hands back the Id passed in: for example, Id 42 returns 42
            ' whatever Update reports.
            Try
                If Not IntegradorConfigInfo Is Nothing Then
                    With IntegradorConfigInfo
                        If .Id = 0 Then

                            Return m_IntegradorConfigDAL.Insert(IntegradorConfigInfo)
                        Else
                            m_IntegradorConfigDAL.Update(IntegradorConfigInfo)
                            Return .Id
                        End If
                    End With
                Else
                    ' Unlike the event book's Save, a Nothing argument throws here. The Catch
                    ' below turns the message into "CLS_IntegradorConfigBAL.Save: No recibí los
                    ' parámetros completos para poder realizar la operación."
                    Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If

            Catch exc As Exception
                Dim strMsj As String
                ' Any failure, including one from the DAL, is logged to the console and rethrown
                ' as a new Exception whose message carries the class and method prefix.
                strMsj = String.Format("CLS_IntegradorConfigBAL.Save: {0}", exc.Message)
                Console.WriteLine(strMsj)
                Throw New Exception(strMsj)
            End Try
        End Function


        ''' <summary>
        ''' Obtiene el EO de modulos
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_IntegradorConfigInfo
            ' Lookup by numeric Id; the overload below fetches the same record type by its key
            ' string.
            Return m_IntegradorConfigDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Obtiene el EO de modulos
        ''' </summary>
        Public Function GetEntityObject(ByVal Code As String) As CLS_IntegradorConfigInfo
            ' Used when only the integrator key is known; GetId resolves the same key to the Id
            ' alone.
            Return m_IntegradorConfigDAL.GetEntityObject(Code)
        End Function

        ''' <summary>
        ''' Obtiene el Id de Integrador
        ''' </summary>
        ''' <param name="Code">clave del integrador</param>
        ''' <returns>Id del Integrador</returns>
        Public Function GetId(ByVal Code As String) As Integer
            ' No Try here, so DAL exceptions reach the caller without the Save-style prefix.
            Return m_IntegradorConfigDAL.GetId(Code)
        End Function

        ''' <summary>
        ''' Obtiene las configuraciones disponibles de Integrador
        ''' </summary>
        ''' <returns>Configuraciones disponibles de Integrador</returns>
        Public Function GetSimpleReport() As DataTable
            ' A pass-through; the columns of the returned table come entirely from the DAL.
            Return m_IntegradorConfigDAL.GetSimpleReport()
        End Function

        Public Function GetViewTableIntegradorBook(ByVal IntegradorBookId As Integer) As DataTable
            ' Forwards the integrator book Id unchanged; the DAL builds the table.
            Return m_IntegradorConfigDAL.GetViewTableIntegradorBook(IntegradorBookId)
        End Function

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Backed by the public constant True.
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection of 19 fields on every call. Only Clave and Nombre are mandatory.
        ''' Only the first four fields are editable, since Read_Only is True from BookId on.
        ''' BaseField is set on the first three fields only: 1 for Clave and 2 for Nombre and
        ''' Descripcion.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim strResult As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFieldCollection As New CLS_Template_Field_Collection

                Dim TemplateField As New CLS_Template_Fields
                With TemplateField
                    .BaseField = 1
                    .Coord_X = 5
                    ' The layout starts at Coord_Y 25 and moves down 20 per field to 105 for
                    ' BookId. From ViewId through NoTools the fields share 125, and the last field
                    ' sits at 145.
                    .Coord_Y = 25
                    .Description = "Clave"
                    .Documentation = "Campo en el cual se almacena la clave del integrador."
                    .FieldName = "Clave"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 5
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre"
                    .Documentation = "Campo en el cual se almacena ...."
                    .FieldName = "Nombre"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 10
                    ' Width is set from Nombre on: 300 for the two longer text fields and 112 for
                    ' the rest, while Clave keeps the default.
                    .Width = 300
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Descripcion"
                    .Documentation = "Campo en el cual se almacena la descripcion del integrador."
                    .FieldName = "Descripcion"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' At 500, the description is the longest field; every other field here allows
                    ' 50.
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 15
                    .Width = 300
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Utilizar Agenda?"
                    .Documentation = "Valor numerico 1 o 0 que indica si desea utilizar los botones de agenda en el integrador."
                    .FieldName = "UsarAgenda"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    ' Letter is set only on UsarAgenda (A) and BookId (B); every other field
                    ' leaves it empty.
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                    .Width = 112
                    ' The only field with a DefaultValue. Per its documentation text, a value of 0
                    ' means the agenda buttons are not used.
                    .DefaultValue = 0
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "BookId"
                    .Documentation = "Campo en el cual se almacena el id del book que desea utilizar con el integrador."
                    .FieldName = "BookId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    ' From this field to the end, each entry is Read_Only, so the form shows these
                    ' values without offering them for editing.
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 25
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "ViewId"
                    .Documentation = "Campo en el cual se almacena el id de la vista que utiliza la pantalla de edicion del integrador."
                    .FieldName = "ViewId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 30
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "ScheduleId"
                    .Documentation = "Campo en el cual se almacena el id de la agenda que desea relacionar con este integrador."
                    .FieldName = "ScheduleId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 35
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Mostrar Boton Email"
                    .Documentation = "Indica si se mostrará el campo de email en el detalle del integrador."
                    .FieldName = "ShowEmailButton"
                    ' One of the two SINO fields; the other is AutoSummaryTypeNum at the end.
                    .FieldType = "SINO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 40
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Sistema Permisivo Agregar"
                    .Documentation = "Indica el sistema donde se tomara el permisivo que condiciona el boton agregar."
                    ' Permission settings come in pairs, a Sys field for the system followed by a
                    ' No field for the permission Id. The pairs run Add, Edit, Delete, Tracing and
                    ' Tools, in that order.
                    .FieldName = "SysAdd"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 45
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id Permisivo Agregar"
                    .Documentation = "Indica el Id del permisivo que condiciona el boton agregar."
                    .FieldName = "NoAdd"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 50
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Sistema Permisivo Editar"
                    .Documentation = "Indica el sistema donde se tomara el permisivo que condiciona el boton Editar."
                    .FieldName = "SysEdit"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 55
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id Permisivo Editar"
                    .Documentation = "Indica el Id del permisivo que condiciona el boton Editar."
                    .FieldName = "NoEdit"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 60
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Sistema Permisivo Eliminar"
                    .Documentation = "Indica el sistema donde se tomara el permisivo que condiciona el boton eliminar."
                    .FieldName = "SysDelete"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 65
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id Permisivo Eliminar"
                    .Documentation = "Indica el Id del permisivo que condiciona el boton eliminar."
                    .FieldName = "NoDelete"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 70
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Sistema Permisivo Seguimiento"
                    .Documentation = "Indica el sistema donde se tomara el permisivo que condiciona al grupo de seguimiento."
                    .FieldName = "SysTracing"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 75
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id Permisivo Seguimiento"
                    .Documentation = "Indica el Id del permisivo que condiciona al grupo de seguimiento."
                    .FieldName = "NoTracing"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 50
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Sistema Permisivo Herramientas"
                    .Documentation = "Indica el sistema donde se tomara el permisivo que condiciona al grupo de herramientas."
                    .FieldName = "SysTools"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 80
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Id Permisivo Herramientas"
                    .Documentation = "Indica el Id del permisivo que condiciona al grupo de herramientas."
                    .FieldName = "NoTools"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 85
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "AutoSummaryTypeNum"
                    .Documentation = "Indica si se auto-sumarían los campos de tipo numero en el grid."
                    .FieldName = "AutoSummaryTypeNum"
                    ' The second SINO field, and the only one placed at Coord_Y 145.
                    .FieldType = "SINO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 90
                    .Width = 112
                End With
                TemplateFieldCollection.Add(TemplateField)

                Return TemplateFieldCollection
            Catch ex As Exception
                ' Logs under a fixed class name, unlike the event book, which uses the runtime
                ' type name, then rethrows the caught exception.
                Console.WriteLine(String.Format("CLS_IntegradorConfigBAL.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try

            Return strResult
        End Function

        Public Function GetSimpleIntegradorActualizarProyectobyBiblioteca() As DataTable
            ' A pass-through with no arguments; any filtering or joining happens in the DAL.
            Return m_IntegradorConfigDAL.GetSimpleIntegradorActualizarProyectobyBiblioteca()
        End Function

    End Class

End Namespace
