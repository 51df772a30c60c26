' Manages OLAP cube configurations and the layout file attached to each one. The data-layer object
' is created by whichever constructor runs, with or without a connection string. Save validates
' the configuration, inserts or updates it, then uploads the file named by LayoutFileName as an
' attachment keyed by LayoutSectionName and the cube Id, and deletes the local copy.
' GetEntityObject and DownloadLayoutFile do the reverse: they fetch that attachment into a TEMP
' folder and write its path back into the object. Errors are logged and rethrown as new exceptions
' that carry the method name in front of the message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_OLAPCube
        Inherits CLS_InternalBook
        Implements IInternalBook

        Private Const m_BookName As String = "eOLAPCube_Sist"
        Private Const m_BookDescription As String = "Configuracion de Cubos de Datos"
        ''' <summary>
        ''' Created by both constructors; the ConnectionString property still guards against it
        ''' being Nothing.
        ''' </summary>
        Dim m_OlapCubeDAO As DataLayer.InternalBooks.CLS_OLAPCube
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' This key links Save's upload with DownloadLayoutFile's lookup, so both must see the same
        ''' value; it is Shared but not constant, so changing it affects every instance.
        ''' </summary>
        Shared LayoutSectionName As String = "OlapCubeLayout"

#Region "Properties"

        ''' <summary>
        ''' This is the object name
        ''' </summary>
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
        ''' Returns an empty string and ignores assignments when no data-layer object exists. The
        ''' value is also handed to CLS_FileAttach, so attachments are read and written through the
        ''' same connection.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                If Not m_OlapCubeDAO Is Nothing Then
                    Return (m_OlapCubeDAO.ConnectionString)
                Else
                    Return ""
                End If
            End Get
            Set(ByVal value As String)
                If Not m_OlapCubeDAO Is Nothing Then m_OlapCubeDAO.ConnectionString = value
            End Set
        End Property
#End Region
#Region "constructors"
        Public Sub New()
            m_OlapCubeDAO = New DataLayer.InternalBooks.CLS_OLAPCube
        End Sub

        ''' <summary>
        ''' The connection string is given straight to the data-layer object instead of going
        ''' through the ConnectionString property.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            m_OlapCubeDAO = New DataLayer.InternalBooks.CLS_OLAPCube(ConnectionString)
        End Sub
#End Region

        ''' <summary>
        ''' Devuelve uan configuracion de Cube Olap
        ''' </summary>
        ''' <param name="Id">Id de la configuracion a recuperar</param>
        ''' <returns>Regreaa un objeto con la configuracion</returns>
        Public Function GetEntityObject(ByVal Id As Integer, ByVal DownloadLayout As Boolean) As CLS_OLAPCubeInfo
            ' A missing cube throws with its Id in the message, so callers never receive Nothing.
            Dim result As CLS_OLAPCubeInfo = m_OlapCubeDAO.GetEntityObject(Id)

            If result Is Nothing Then
                Throw New Exception(String.Format("No encontré el Cubo de datos con id: [{0}].", Id))
            End If

            If (DownloadLayout) Then
                ' Uses the Windows Forms startup path as the base folder. DownloadLayoutFile
                ' already sets LayoutFileName, and the assignment here stores the same path.
                result.LayoutFileName = DownloadLayoutFile(result, System.Windows.Forms.Application.StartupPath)
            End If

            Return result

        End Function

        Public Function Save(ByVal OLAPCfg As CLS_OLAPCubeInfo) As Integer
            'REM ****************************************************************************************
            'REM Salva una  configuracion Nueva
            'REM Entradas	:
            'REM             OLAPCfg     Objeto a guardar con la configuracion
            'REM Salidas     :Regresa el id de la collecion almacenada o Cero si no recibe la configuracion
            'REM             
            'REM Modificaciones:  05-01-2006 Se agrega algunas validaciones en cuanto al
            'REM			nombre de la configuracion y el titulo de la configuracion
            'REM			07-05-2006 Se agrega que se actualice su fecha de modificacion
            'REM ****************************************************************************************
            Try
                ' A Nothing argument skips everything and the function ends without a Return, so
                ' it returns 0, as the header notes.
                If Not OLAPCfg Is Nothing Then
                    With OLAPCfg
                        ' Validation returns True or throws, so a False result never reaches this
                        ' branch.
                        If ConfigurationIsValid(OLAPCfg) Then
                            If .Id = 0 Then
                                ' The new Id is written back into the object so the attachment
                                ' step and the return value use it.
                                .Id = m_OlapCubeDAO.Insert(OLAPCfg)
                            Else
                                ' The result of Update is not used; the existing Id is kept.
                                m_OlapCubeDAO.Update(OLAPCfg)
                            End If

                            ' Runs after the insert so a new cube already has an Id to key its
                            ' attachment. An empty or non-existent path skips the upload.
                            If System.IO.File.Exists(.LayoutFileName) Then
                                Dim olapFileInfo As EntityObjects.CLS_FileAttachInfo
                                Dim FB As New CLS_FileAttach
                                FB.ConnectionString = ConnectionString

                                ' An existing attachment record for this cube is reused; otherwise
                                ' a new one is keyed by section name and cube Id.
                                olapFileInfo = FB.GetFileAttach(LayoutSectionName, OLAPCfg.Id, False)

                                If olapFileInfo Is Nothing Then
                                    olapFileInfo = New EntityObjects.CLS_FileAttachInfo
                                    olapFileInfo.ProgramSec = LayoutSectionName
                                    olapFileInfo.IdSec = OLAPCfg.Id
                                End If

                                FB.UploadFileData(olapFileInfo, .LayoutFileName)

                                ' The local file is removed after upload but LayoutFileName keeps
                                ' the path, so saving the same object again finds no file and
                                ' skips the upload.
                                System.IO.File.Delete(.LayoutFileName)

                            End If

                            ' Returns the stored Id, which is the new one after an insert.
                            Return .Id
                        End If
                    End With
                End If
            Catch ex As Exception
                Dim errMsg As String = String.Format("CLS_OLAPCube.Save: {0}", ex.Message)
                Console.WriteLine(errMsg)
                ' The rethrown exception is a new plain Exception with no inner exception.
                ' Messages therefore nest: a missing name reaches the caller as
                ' "CLS_OLAPCube.Save: CLS_OLAPCube.ConfigurationIsValid: Debe especificar el
                ' nombre...".
                Throw New Exception(errMsg)
            End Try

        End Function
        ''' <summary>
        ''' Requires a name, a description and a ReportSourceId above 0. For example, a
        ''' ReportSourceId of 0 throws. A Nothing argument returns True, but Save checks for Nothing
        ''' before calling this.
        ''' </summary>
        Private Function ConfigurationIsValid(ByVal OLAPCfg As CLS_OLAPCubeInfo) As Boolean
            Try
                If Not OLAPCfg Is Nothing Then
                    With OLAPCfg
                        If String.IsNullOrEmpty(.Name) Then Throw New Exception("Debe especificar el nombre de la configuración.")
                        If String.IsNullOrEmpty(.Description) Then Throw New Exception("Debe especificar el descripción de la configuración.")
                        If .ReportSourceId <= 0 Then Throw New Exception("Debe especificar el report que se utilizará como origen de datos del cubo de datos OLAP.")
                    End With
                End If
                Return True
            Catch ex As Exception
                Dim errMsg As String = String.Format("CLS_OLAPCube.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try
        End Function
        ''' <summary>
        ''' Borra una configuracion de eBook almacenada dado su Id
        ''' </summary>
        ''' <param name="Id">Id de la configuracion a borrar</param>
        ''' <returns>Regresa True si tuvo exito;False en cualquier otro caso</returns>
        Public Function Delete(ByVal Id As Integer) As Boolean
            ' Only the data layer is called; the layout attachment stored under LayoutSectionName
            ' is not touched here.
            Return m_OlapCubeDAO.Delete(Id)
        End Function
        ''' <summary>
        ''' Devuelve todos los Cubos de Datos que cumplan con ciertas caracteristicas
        ''' </summary>
        ''' <param name="OLAPCfgInfo">Objeto con las caracteristicas a buscar</param>
        ''' <returns>Regresa una Collecion con los objetos encontrados</returns>
        Public Function FindBy(ByVal OLAPCfgInfo As CLS_OLAPCubeInfo) As List(Of CLS_OLAPCubeInfo)
            Return m_OlapCubeDAO.FindBy(OLAPCfgInfo)
        End Function
        ''' <summary>
        ''' Finds this cube's layout attachment, ensures a TEMP subfolder exists under the given
        ''' directory, and downloads the file there. The resulting path is stored on the passed
        ''' object as well as returned.
        ''' </summary>
        Public Function DownloadLayoutFile(ByVal OlapCube As CLS_OLAPCubeInfo, ByVal TempDirectory As String) As String
            Try
                Dim fa As New BusinessLayer.CLS_FileAttach
                fa.ConnectionString = ConnectionString
                Dim fileInfo = fa.GetFileAttach(LayoutSectionName, OlapCube.Id, False)

                ' The TEMP subfolder name is appended to the helper's result for TempDirectory.
                Dim LayoutFileDirectory As String = String.Format("{0}TEMP\", PROCNASA.Funciones.mod_path_(TempDirectory))
                If Not System.IO.Directory.Exists(LayoutFileDirectory) Then
                    System.IO.Directory.CreateDirectory(LayoutFileDirectory)
                End If

                ' The argument is modified here, so the caller's object holds the downloaded path
                ' afterwards.
                OlapCube.LayoutFileName = fa.DownloadFileData(fileInfo, LayoutFileDirectory)


                Return OlapCube.LayoutFileName
            Catch ex As Exception
                Dim errMsg As String = String.Format("CLS_OLAPCube.DownloadLayoutFile: {0}", ex.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try
        End Function

        Public Function GetSimpleHelpTable() As System.Data.DataTable
            ' The help table comes unchanged from the data layer.
            Return m_OlapCubeDAO.GetSimpleHelpTable
        End Function

        ''' <summary>
        ''' Dado el nombre de un Cubo de datos retorna su Id
        ''' </summary>
        ''' <param name="OLAPCubeName">Nombre del codigo a buscar</param>
        ''' <returns>Regresa el id de la cubo de datos</returns>
        ''' <remarks>Devuelve 0 en caso de error o que no haya encontrado el dato, de lo contrario devuelve el codigo</remarks>
        Public Function GetId(ByVal OLAPCubeName As String) As Integer
            Return m_OlapCubeDAO.GetId(OLAPCubeName)
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        ''' <summary>
        ''' Flag que indica si libro desplegara su tabla en forma 
        ''' de que la tabla de datos sea fija o dinámica.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns a literal True rather than reading m_FixedTableName.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Describes the edit form for a cube: only the name field is editable, and the rest are
        ''' read-only. Rows step down 20 units (5 to 85) and tab indexes step by 4.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim result As CLS_Template_Field_Collection = Nothing

            Try
                Dim newCollection As New CLS_Template_Field_Collection


                Dim newField As New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre"
                    .FieldName = "name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Letter = ""
                    .Length = 50
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Descripción"
                    .FieldName = "description"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 200
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Id Reporte"
                    .FieldName = "reportsourceid"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    ' The three NUMERO fields take the letters A, B and C in order.
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Permitir Imprimir"
                    .FieldName = "AllowPrintPreview"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Permitir Exportar Excel"
                    .FieldName = "AllowExportExcel"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 16
                End With

                newCollection.Add(newField)


                result = newCollection

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try

            ' Reached only when building succeeded, because the catch block rethrows.
            Return result
        End Function

    End Class
End Namespace
