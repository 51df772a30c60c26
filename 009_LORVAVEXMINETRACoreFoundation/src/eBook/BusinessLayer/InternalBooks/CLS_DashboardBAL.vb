' Manages dashboard configurations as an internal book. Each dashboard record holds a name, an XML
' name and XML content, and owns question records linked to it through ReportId. Save writes the
' dashboard through the dashboard DAL and then writes its questions through the question DAL;
' GetDashboardsVariables, DeleteQuestion and the two shared converters work on questions directly.
' CheckParametersStatus reads the stored XML and compares each data source's parameter count with
' the matching report's variables. DownloadContentAsXMLFile writes the stored XML to a temporary
' file.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Xml
Imports System.Xml.Serialization
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.IO
Imports LORVAVEX.EVRERA
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_DashboardBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region " Constantes del Libro "

        Private Const m_BookName As String = "eDashboard_Sist"
        Private Const m_BookDescription As String = "Configuración de Dashboards"
        ''' <summary>
        ''' Created by both constructors; the ConnectionString property still checks it for Nothing
        ''' before use.
        ''' </summary>
        Private m_DashboardDAO As DataLayer.InternalBooks.CLS_DashboardDAL
        Public Const m_FixedTableName As Boolean = True
        Private Const m_Version As String = "1.0.0.2" ' Versión del Libro
        ''' <summary>
        ''' Holds the question rows. Each row is linked to a dashboard by ReportId, which stores the
        ''' dashboard Id.
        ''' </summary>
        Private m_DashboardQuestionDal As DataLayer.InternalBooks.CLS_DashboardQuestionDAL
        Private Shared LayoutSectionName As String = "DashboardLayout"

#End Region

#Region " Propiedades "

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' The getter reports the dashboard DAL's connection string, or an empty string when that
        ''' DAL is Nothing.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                If IsNothing(m_DashboardDAO) = False Then
                    Return m_DashboardDAO.ConnectionString
                Else
                    Return ""
                End If
            End Get
            Set(ByVal value As String)
                If IsNothing(m_DashboardDAO) = False Then
                    m_DashboardDAO.ConnectionString = value
                End If
            End Set
        End Property

#End Region

#Region " Constructores "

        ''' <summary>
        ''' Both DALs keep whatever connection settings their own default constructors give them.
        ''' </summary>
        Public Sub New()
            m_DashboardDAO = New DataLayer.InternalBooks.CLS_DashboardDAL
            m_DashboardQuestionDal = New DataLayer.InternalBooks.CLS_DashboardQuestionDAL
        End Sub

        ''' <summary>
        ''' Both the dashboard DAL and the question DAL receive this connection string, but the
        ''' ConnectionString property never reaches the question DAL.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            m_DashboardDAO = New DataLayer.InternalBooks.CLS_DashboardDAL(ConnectionString)
            m_DashboardQuestionDal = New DataLayer.InternalBooks.CLS_DashboardQuestionDAL With {.ConnectionString = ConnectionString}
        End Sub

#End Region

#Region " Metodos "

        Public Function [GetEntityObject](ByVal Id As Integer) As CLS_DashboardInfo
            Return m_DashboardDAO.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Inserts the dashboard when Id is 0 and stores the new Id back on DashboardCfg; otherwise
        ''' it updates the existing record. In both cases each question in the list gets ReportId
        ''' set to the dashboard Id, which also changes the caller's question objects. Returns the
        ''' dashboard Id. When DashboardCfg is Nothing the function ends without reaching Return and
        ''' yields Integer's default, 0.
        ''' </summary>
        Public Function Save(ByVal DashboardCfg As CLS_DashboardInfo, ByVal DashboardQuestionList As List(Of CLS_DashboardQuestionInfo)) As Integer
            Try
                If IsNothing(DashboardCfg) = False Then
                    With DashboardCfg
                        If ConfigurationIsValid(DashboardCfg) = True Then
                            If .Id = 0 Then
                                ' The Id must be assigned before the loop, because each question
                                ' is linked to the dashboard by it.
                                .Id = m_DashboardDAO.Insert(DashboardCfg)
                                'Guardamos sus variables
                                If DashboardQuestionList IsNot Nothing Then
                                    For Each question As CLS_DashboardQuestionInfo In DashboardQuestionList
                                        question.ReportId = .Id
                                        m_DashboardQuestionDal.Insert(question)
                                    Next
                                End If
                            Else
                                m_DashboardDAO.Update(DashboardCfg)
                                ' ClearQuestions runs before the loop, so the given list is
                                ' inserted after whatever that call removes. With a Nothing list,
                                ' only the clear runs.
                                m_DashboardQuestionDal.ClearQuestions(DashboardCfg)
                                'Guardamos sus variables
                                If DashboardQuestionList IsNot Nothing Then
                                    For Each question As CLS_DashboardQuestionInfo In DashboardQuestionList
                                        question.ReportId = .Id
                                        m_DashboardQuestionDal.Insert(question)
                                    Next
                                End If
                            End If
                            Return .Id
                        Else
                            ' Mostramos el error desde la capa BAL
                        End If
                    End With
                End If
            Catch ex As Exception
                Dim x As String = String.Format("CLS_DashboardBAL.Save: {0}", ex.Message)
                Console.WriteLine(x)
                ' The new exception carries only the prefixed message text. The message is also
                ' written to the console first.
                Throw New Exception(x)
            End Try
        End Function

        ''' <summary>
        ''' Checks Name, XMLName and XMLContent, in that order, so only the first empty one is
        ''' reported. It returns True or throws, and a Nothing configuration returns True. The
        ''' message is prefixed here and again by Save; a missing name reaches the caller as
        ''' "CLS_DashboardBAL.Save: CLS_DashboardBAL.ConfigurationIsValid: Debe especificar el
        ''' nombre de la configuración."
        ''' </summary>
        Private Function ConfigurationIsValid(ByVal DashboardCfg As CLS_DashboardInfo) As Boolean
            Try
                If IsNothing(DashboardCfg) = False Then
                    With DashboardCfg
                        ' Si el nombre está lleno
                        If String.IsNullOrEmpty(.Name) = True Then
                            Throw New Exception("Debe especificar el nombre de la configuración.")
                        End If
                        ' Si el nombre XML está lleno
                        If String.IsNullOrEmpty(.XMLName) = True Then
                            Throw New Exception("Debe especificar el XML que se utilizará como contenido de datos del Dashboard.")
                        End If
                        ' Si el Contenido XML está lleno
                        If String.IsNullOrEmpty(.XMLContent) = True Then
                            Throw New Exception("Debe especificar el XML que se utilizará como contenido de datos del Dashboard.")
                        End If
                    End With
                End If
                Return True
            Catch ex As Exception
                Dim x As String = String.Format("CLS_DashboardBAL.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(x)
                Throw New Exception(x)
            End Try
        End Function

        Public Function Delete(ByVal Id As Integer) As Boolean
            Return m_DashboardDAO.Delete(Id)
        End Function

        Public Function FindBy(ByVal DashboardCfgInfo As CLS_DashboardInfo) As List(Of CLS_DashboardInfo)
            Return m_DashboardDAO.FindBy(DashboardCfgInfo)
        End Function

        ''' <summary>
        ''' Reloads the dashboard by Id, so only Dashboard.Id is read from the argument and the XML
        ''' comes from the stored record. Throws when no record is found. Writes the XML to a TEMP
        ''' subfolder under the path built from TempDirectory, in a file named after XMLName with an
        ''' ".XML" extension, and returns that full path.
        ''' </summary>
        Public Function DownloadContentAsXMLFile(ByVal Dashboard As CLS_DashboardInfo, ByVal TempDirectory As String) As String
            Try
                ' Obtener la configuración del Dashboard
                Dim DashboardInfo As CLS_DashboardInfo = m_DashboardDAO.GetEntityObject(Dashboard.Id)
                If IsNothing(DashboardInfo) = True Then
                    Throw New Exception(String.Format("No encontré el Dashboard con id: [{0}].", Dashboard.Id))
                End If
                ' Genera el directorio Temporal, donde se escribirá el archivo
                Dim TempWorkDirectory As String = String.Format("{0}TEMP\", Funciones.mod_path_(TempDirectory))
                ' Crear el directorio si no existe
                If Directory.Exists(TempWorkDirectory) = False Then
                    Directory.CreateDirectory(TempWorkDirectory)
                End If
                Dim FilePath As String = String.Format("{0}\{1}.XML", TempWorkDirectory, DashboardInfo.XMLName)

                ' Abre el archivo de escritura
                Dim XDocument As XmlDocument = New XmlDocument()
                Dim TextContent As String = DashboardInfo.XMLContent.Trim()
                ' Removes whitespace-only runs between tags; for example, "<a>" followed by a line
                ' break, two spaces and "<b/>" becomes "<a><b/>". Text between other characters
                ' stays as it is.
                TextContent = Regex.Replace(TextContent, ">\s+<", "><")
                ' Opening a StreamWriter on a path replaces any existing file with that name, and
                ' writes UTF-8 by default.
                Dim FileReport As StreamWriter = New StreamWriter(FilePath)
                FileReport.Write(TextContent) ' Escribe el archivo
                FileReport.Close()

                Return FilePath
            Catch ex As Exception
                Dim x As String = String.Format("CLS_DashboardBAL.DownloadContentAsXMLFile: {0}", ex.Message)
                Console.WriteLine(x)
                Throw New Exception(x)
            End Try
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_DashboardDAO.GetSimpleHelpTable()
        End Function

        Public Function GetId(ByVal DashboardName As String) As Integer
            Return m_DashboardDAO.GetId(DashboardName)
        End Function

        Public Function DeleteQuestion(ByVal QuestionId As Integer) As Integer
            Return m_DashboardQuestionDal.Delete(QuestionId)
        End Function

        ''' <summary>
        ''' Questions are found by ReportId, which Save sets to the dashboard Id.
        ''' </summary>
        Public Function GetDashboardsVariables(DashboardId As Integer) As List(Of CLS_DashboardQuestionInfo)
            Return m_DashboardQuestionDal.FindBy(New CLS_DashboardQuestionInfo With {.ReportId = DashboardId})
        End Function

        ''' <summary>
        ''' Copies the same 15 properties one to one into a report question. Id and ReportId pass
        ''' through unchanged, so the result still holds the dashboard question's Id and the
        ''' dashboard Id. A property added to either class must be copied in both converters.
        ''' </summary>
        Public Shared Function GetAsReportQuestion(ByVal DashQuestion As CLS_DashboardQuestionInfo) As CLS_ReportQuestionInfo
            Return New CLS_ReportQuestionInfo With
                {
                    .AyudaMultiple = DashQuestion.AyudaMultiple,
                    .CompareOperator = DashQuestion.CompareOperator,
                    .DefaultValue = DashQuestion.DefaultValue,
                    .EnvironmentVariable = DashQuestion.EnvironmentVariable,
                    .FieldName = DashQuestion.FieldName,
                    .FieldTable = DashQuestion.FieldTable,
                    .FieldType = DashQuestion.FieldType,
                    .FilterName = DashQuestion.FilterName,
                    .FilterPrompt = DashQuestion.FilterPrompt,
                    .FiltroPadre = DashQuestion.FiltroPadre,
                    .HelpId = DashQuestion.HelpId,
                    .Id = DashQuestion.Id,
                    .Obligatorio = DashQuestion.Obligatorio,
                    .ReportId = DashQuestion.ReportId,
                    .SoloLectura = DashQuestion.SoloLectura
                }
        End Function

        ''' <summary>
        ''' Copies the same 15 properties in the opposite direction to GetAsReportQuestion.
        ''' </summary>
        Public Shared Function GetAsDashboardQuestion(ByVal RepQuestion As CLS_ReportQuestionInfo) As CLS_DashboardQuestionInfo
            Return New CLS_DashboardQuestionInfo With
                {
                    .AyudaMultiple = RepQuestion.AyudaMultiple,
                    .CompareOperator = RepQuestion.CompareOperator,
                    .DefaultValue = RepQuestion.DefaultValue,
                    .EnvironmentVariable = RepQuestion.EnvironmentVariable,
                    .FieldName = RepQuestion.FieldName,
                    .FieldTable = RepQuestion.FieldTable,
                    .FieldType = RepQuestion.FieldType,
                    .FilterName = RepQuestion.FilterName,
                    .FilterPrompt = RepQuestion.FilterPrompt,
                    .FiltroPadre = RepQuestion.FiltroPadre,
                    .HelpId = RepQuestion.HelpId,
                    .Id = RepQuestion.Id,
                    .Obligatorio = RepQuestion.Obligatorio,
                    .ReportId = RepQuestion.ReportId,
                    .SoloLectura = RepQuestion.SoloLectura
                }
        End Function


        ''' <summary>
        ''' Checks if a parameter was added or removed;
        ''' informing the user about any missing or affected parameter.
        ''' </summary>
        ''' <param name="dashboardId">The ID (if any) of the dashboard object.</param>
        ''' <returns>
        ''' - True if all report parameters are allowed to be let in their latests status.
        ''' - False if parameters were modified since last time this object was modified.
        ''' </returns>
        Public Function CheckParametersStatus(ByVal dashboardId As Integer) As Boolean
            ' Expects XML shaped as Dashboard/DataSources/SqlDataSource, where each source has
            ' Name and Query children. A missing element raises an error that is rethrown with a
            ' "CheckParametersStatus:" prefix. When the dashboard is not found, its Id is 0 or
            ' less, or the variable list is Nothing, the function returns Boolean's default,
            ' False, without showing a message.
            Try
                Dim dbInfo As CLS_DashboardInfo = Me.GetEntityObject(dashboardId)

                If dbInfo IsNot Nothing AndAlso dbInfo.Id > 0 Then
                    Dim doc As XDocument = XDocument.Parse(dbInfo.XMLContent)

                    Dim dashboardVars As List(Of CLS_DashboardQuestionInfo) = Me.GetDashboardsVariables(dbInfo.Id)

                    If dashboardVars IsNot Nothing Then

                        Dim repBAL As New CLS_ReportBAL
                        For Each q As XElement In doc.Element("Dashboard").Element("DataSources").Elements("SqlDataSource")
                            ' Counts every Parameter element at any depth under Query. Sources
                            ' with no parameters are skipped without looking up a report.
                            Dim parametersCountForQuery As Integer = q.Element("Query").Descendants("Parameter").Count()

                            If parametersCountForQuery > 0 Then
                                ' The report is matched by the data source's Name value.
                                Dim reportId As Integer = repBAL.GetId(q.Element("Name").Value)
                                Dim reportParams As List(Of CLS_ReportQuestionInfo) = repBAL.GetReportVariables(reportId)

                                ' When the report's variable list is Nothing, the source counts as
                                ' unchanged.
                                If reportParams IsNot Nothing Then
                                    ' For example, a query with 3 Parameter elements against a
                                    ' report with 2 variables shows the message and returns False
                                    ' at that source, so later sources are not checked.
                                    If reportParams.Count <> parametersCountForQuery Then
                                        ' Shows a Windows Forms dialog that blocks until the user
                                        ' closes it.
                                        MessageBox.Show(
                                            String.Format(
                                                "Se ha modificado los parámetros del reporte {0} relacionado al Dashboard, favor de verificar antes de continuar.",
                                                q.Element("Name").Value),
                                                "Informacion",
                                                MessageBoxButtons.OK,
                                                MessageBoxIcon.Information)
                                        Return False
                                    End If
                                End If

                            End If
                        Next
                        ' dashboardVars is only checked for Nothing; its entries are not compared
                        ' with the XML.
                        Return True
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("CheckParametersStatus: {0}", ex.Message))
            End Try
        End Function

#End Region

#Region " Creación de la estructura "

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns a fixed True here rather than m_FixedTableName; both are True.
                Return True
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        ''' <summary>
        ''' Builds six header fields in section "E", placed at X=5 with Y going from 5 to 105 in
        ''' steps of 20. Their tab indexes run from 0 to 20 in steps of 4. All six are mandatory,
        ''' and every field except "name" is read-only.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim liTF As CLS_Template_Field_Collection = Nothing
            Try
                Dim fields As New CLS_Template_Field_Collection
                Dim tf As New CLS_Template_Fields
                With tf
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
                fields.Add(tf)

                tf = New CLS_Template_Fields
                With tf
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
                fields.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Contenido XML"
                    .FieldName = "XMLContent"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 5000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                fields.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Nombre XML"
                    .FieldName = "XMLName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 4000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                fields.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Actualiza por el Chk"
                    .FieldName = "UpdateByChk"
                    .FieldType = "SINO"
                    .isMandatory = True
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                fields.Add(tf)

                tf = New CLS_Template_Fields
                With tf
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Tipo de Dashboard"
                    .FieldName = "DashboardType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                fields.Add(tf)

                ' liTF is set only after all six fields are added, so the method never returns a
                ' partly filled collection.
                liTF = fields
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.GetTemplateFieldStruct: {0}", ex.Message))
                ' The error is written to the console before it is rethrown.
                Throw ex
            End Try
            Return liTF
        End Function
#End Region

    End Class

End Namespace
