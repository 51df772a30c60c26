Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Internal book that holds directory configurations. Reads, saves and deletes go straight to
    ''' CLS_ContactDirectoryConfigDAL. The members are declared Shadows, so a caller holding this
    ''' object as CLS_InternalBook reaches the base members instead of these.
    ''' </summary>
    Public Class CLS_ContactDirectoryConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const m_BookName As String = "iDirectoryConfig"
        Public Const m_BookDescription As String = "Configuracion de Directorios"
        Public Const m_Version As String = "4.2.0.0"
        Private m_ContactDirectoryDAL As CLS_ContactDirectoryConfigDAL
        ''' <summary>
        ''' This code names both the default directory record and the book behind it.
        ''' GetOrInstallDefaultDirectory looks up both under it.
        ''' </summary>
        Public Const m_DefaultDirectory As String = "iDirectorioSistema"

        Public Const m_FixedTableName As Boolean = True

#Region "Propiedades"
        ' ========== ConnectionString ==========
        ''' <summary>
        ''' Permite obtener o asignar el valor de connectionString
        ''' </summary>
        ''' <value>Un objeto de tipo String</value>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Shadows Property ConnectionString() As String
            Get
                Return m_ContactDirectoryDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                ' Only the DAL holds the connection string. Set it before calling any other
                ' member, since GetOrInstallDefaultDirectory also hands it on to CLS_Conf_Bloq.
                m_ContactDirectoryDAL.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Sub New()
            MyBase.New
            ' Every passthrough member calls this DAL, so it is created before anything else can
            ' use the object.
            m_ContactDirectoryDAL = New CLS_ContactDirectoryConfigDAL
        End Sub
#End Region

#Region " Operaciones API (CRUD) "
        ''' <summary>
        ''' Devuelve el contact directory 
        ''' </summary>
        ''' <param name="Row"></param>
        ''' <returns>An CLS_ContactDirectoryConfigInfo</returns>
        ''' <remarks>
        ''' llama al metodo GetDirectoryConfig de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function GetDirectoryConfig(ByVal Row As DataRow) As CLS_ContactDirectoryConfigInfo
            Return m_ContactDirectoryDAL.GetDirectoryConfig(Row)
        End Function

        ''' <summary>
        ''' Devuelve la configuracion de directorio que se corresponda con el Id suministrado
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns>Objeto de tipo CLS_ContactDirectoryConfigInfo</returns>
        ''' <remarks>
        ''' llama al metodo GetDirectoryConfig de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function GetDirectoryConfig(ByVal Id As Integer) As CLS_ContactDirectoryConfigInfo
            Return m_ContactDirectoryDAL.GetDirectoryConfig(Id)
        End Function

        ''' <summary>
        ''' Devuelve la configuracion de directorio que se corresponda con el codigo suministrado
        ''' </summary>
        ''' <param name="Code"></param>
        ''' <returns>Objeto de tipo CLS_ContactDirectoryConfigInfo</returns>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Shadows Function GetDirectoryConfig(ByVal Code As String) As CLS_ContactDirectoryConfigInfo
            Return m_ContactDirectoryDAL.GetDirectoryConfig(Code)
        End Function

        ''' <summary>
        ''' Chequea si a configuracion del directorio es valido.
        ''' </summary>
        ''' <param name="ConfigurationInfo"></param>
        ''' <returns>An Boolean</returns>
        ''' <remarks>
        ''' llama al metodo ConfigurationIsValid de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function ConfigurationIsValid(ByVal ConfigurationInfo As CLS_ContactDirectoryConfigInfo) As Boolean
            Return m_ContactDirectoryDAL.ConfigurationIsValid(ConfigurationInfo)
        End Function

        ''' <summary>
        ''' devuelve el count de registro afectados para el items con el Id enviado
        ''' </summary>
        ''' <param name="ConfigurationID"></param>
        ''' <returns>An Integer</returns>
        ''' <remarks>
        ''' llama al metodo Delete de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function Delete(ByVal ConfigurationID As Integer) As Integer
            Return m_ContactDirectoryDAL.Delete(ConfigurationID)
        End Function

        ''' <summary>
        ''' devuelve el Id de la tabla de configuracion que se corresponda con el codigo suministrado
        ''' </summary>
        ''' <param name="DirectoryCode"></param>
        ''' <returns>An Integer</returns>
        ''' <remarks>
        ''' llama al metodo GetId de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function GetId(ByVal DirectoryCode As String) As Integer
            Return m_ContactDirectoryDAL.GetId(DirectoryCode)
        End Function

        ''' <summary>
        ''' Obtiene la tabla simple helpTable
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shadows Function GetSimpleHelpTable() As DataTable
            Return m_ContactDirectoryDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Devuelve una lista de configuraciones de directorio que satisfagan los criterios
        ''' </summary>
        ''' <param name="DirectoryConfigInfo"></param>
        ''' <returns>Una lista de CLS_ContactDirectoryConfigInfo</returns>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Shadows Function FindBy(ByVal DirectoryConfigInfo As CLS_ContactDirectoryConfigInfo) As List(Of CLS_ContactDirectoryConfigInfo)
            Return m_ContactDirectoryDAL.FindBy(DirectoryConfigInfo)
        End Function

        ''' <summary>
        ''' Guarda el CLS_ContactDirectoryConfigInfo obtenido como parametro
        ''' </summary>
        ''' <param name="DirectoryConfigurationInfo">Objeto de tipo CLS_ContactDirectoryConfigInfo a guardar</param>
        ''' <returns>An Integer</returns>
        ''' <remarks>
        ''' llama al metodo Insert o Update de la clase CLS_ContactDirectoryConfigDAL
        ''' </remarks>
        Public Shadows Function Save(ByVal DirectoryConfigurationInfo As CLS_ContactDirectoryConfigInfo) As Integer
            Dim result As Integer
            Try

                ' A Nothing or invalid config reaches End Function without a Return, so the caller
                ' gets 0 and nothing is written.
                If Not DirectoryConfigurationInfo Is Nothing Then
                    If ConfigurationIsValid(DirectoryConfigurationInfo) Then
                        ' Id 0 marks a record not yet stored. Any other value is taken as an
                        ' existing record and updated.
                        If DirectoryConfigurationInfo.Id = 0 Then
                            ' Insertar la configuracion
                            result = m_ContactDirectoryDAL.Insert(DirectoryConfigurationInfo)
                        Else
                            ' Actualizar la configuracion
                            result = m_ContactDirectoryDAL.Update(DirectoryConfigurationInfo)
                        End If
                        Return result
                    End If
                End If
            Catch ex As Exception
                Dim msg As String
                msg = String.Format("CLS_ContactDirectoryBal.Save :{0}", ex.Message)
                Console.WriteLine(msg)
                ' Only the message is carried over. The type and stack trace of the caught
                ' exception are not attached to the new one.
                Throw New Exception(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene el directorio principal del sistema
        ''' </summary>
        ''' <returns>Objeto del tipo  CLS_ContactDirectoryConfigInfo</returns>
        ''' <remarks>
        '''  N/A
        ''' </remarks>
        Public Function GetDefaultDirectoryConfig() As CLS_ContactDirectoryConfigInfo
            Return GetDirectoryConfig(m_DefaultDirectory)
        End Function

        ''' <summary>
        ''' Instala la configuracion de directorio principal
        ''' </summary>
        ''' <returns>Id de la configuracion</returns>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Function GetOrInstallDefaultDirectory() As Integer
            ' Returns the Id of the default directory config if it already exists. Otherwise it
            ' finds or builds the backing book first, then inserts the config pointing at it. The
            ' book must come first because the config stores its BookId.
            Dim directoryInfo As CLS_ContactDirectoryConfigInfo
            Dim CFG As CLS_Conf_Bloq
            Dim endUserBooks As BusinessLayer.DefaultBooks.EndUser
            Dim bookDefaultId As Integer
            Dim book As CLS_Book
            directoryInfo = m_ContactDirectoryDAL.GetDirectoryConfig(m_DefaultDirectory)
            ' An Id of 0 or less counts as not stored, the same as Nothing.
            If Not directoryInfo Is Nothing AndAlso directoryInfo.Id > 0 Then
                Return directoryInfo.Id
            End If

            CFG = New CLS_Conf_Bloq() With {.ConnectionString = ConnectionString}
            ' The book is looked up under the same code as the directory.
            bookDefaultId = CFG.GetBookId(m_DefaultDirectory)
            If bookDefaultId <= 0 Then
                ' bookBefaultNoEncontrado hay que instalarlo
                book = New CLS_Book
                endUserBooks = New BusinessLayer.DefaultBooks.EndUser
                ' A missing book is built from the end-user default book structure.
                bookDefaultId = book.VerifyBookStruct(endUserBooks.GetEndUserBookStructure("Minetra"), False)
            End If

            If bookDefaultId > 0 Then
                directoryInfo = New CLS_ContactDirectoryConfigInfo() With {.BookId = bookDefaultId,
                                                                           .Code = m_DefaultDirectory,
                                                                           .Description = "Configuración principal para el directorio del sistema.",
                                                                           .Name = "Directorio del sistema"}
                Return m_ContactDirectoryDAL.Insert(directoryInfo)
            Else
                ' Reached when neither the lookup nor VerifyBookStruct gave an Id above 0.
                Throw New Exception("No se encontró el book principal del directorio del sistema.")
            End If

        End Function

        ''' <summary>
        ''' Obtiene la tabla simple helpTable asociado al book enviado como parametro
        ''' </summary>
        ''' <param name="Bookid"></param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Shadows Function GetSimpleHelpTable(ByVal Bookid As Integer) As DataTable
            Return m_ContactDirectoryDAL.GetSimpleHelpTable(Bookid)
        End Function
#End Region

#Region "Interfaz IInternalBook"

        ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns the literal True, so changing m_FixedTableName does not change this
                ' property.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Layout of the directory config book. It has five fields in section "E", stacked at X 5
        ''' and Y 5, 25, 45, 65, 85, each 20 units apart. A field added below IsPublic keeps that
        ''' spacing at Y 105.
        ''' </summary>
        Public Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim templatefield As CLS_Template_Fields
            Dim templatefieldcoll As CLS_Template_Field_Collection
            templatefieldcoll = New CLS_Template_Field_Collection

            'Code CLAVE	TRUE
            templatefield = New CLS_Template_Fields()
            With templatefield
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave"
                .FieldName = "Code"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                ' TabIndex steps by 5 (0, 5, 10, 15), then jumps to 35 for IsPublic.
                .TabIndex = 0
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------

            'Name TEXTO	50	TRUE
            templatefield = New CLS_Template_Fields()
            With templatefield
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre"
                .FieldName = "Name"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------

            'Description TEXTO	500	FALSE
            templatefield = New CLS_Template_Fields()
            With templatefield
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Description"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------

            'BookId NUMERO	50	TRUE
            templatefield = New CLS_Template_Fields()
            With templatefield
                .BaseField = 4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Id del Book"
                .FieldName = "BookId"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------


            'IsPublic NUMERO	50	FALSE
            templatefield = New CLS_Template_Fields()
            With templatefield
                ' IsPublic is the only field here with BaseField 0. The others are numbered 1 to 4
                ' in order.
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Es Publica"
                .FieldName = "IsPublic"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "E"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 35
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------

            Return templatefieldcoll


        End Function

#End Region

    End Class
End Namespace
