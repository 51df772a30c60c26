' Keeps two kinds of schedule data: the user's display settings, which live in one row of a
' Cfggrl.xml file beside the executable, and the catalog of activity types, which lives behind a
' data-layer object. The settings class reads that row into an entity object and writes the entity
' back into the same row. The activity-type book sends every data call through one DAL instance
' made in its constructor. It can seed five default types when the catalog is empty, saves by
' inserting or updating depending on the Id, and describes a one-field template for the book's
' header.
Imports System.Drawing
Imports System.Windows.Forms

Namespace eBook.BusinessLayer.InternalBooks
#Region "Agenda del Usuario"
    ''' <summary>
    ''' Schedule display settings are held in row 0 of table 0 of Cfggrl.xml. The shared
    ''' GetEntityObject reads them and the instance Save writes them back, and both build the same
    ''' file path.
    ''' </summary>
    Public Class CLS_ScheduleUserConfiguration

        ''' <summary>
        ''' Returns Nothing when the file is missing or when it has no table or no rows. Otherwise
        ''' it builds the entity from the first row only, and later rows are ignored. Any read,
        ''' missing-column or conversion error is logged and rethrown as a plain Exception whose
        ''' message begins with this method's name, so the original exception type is lost.
        ''' </summary>
        Public Shared Function GetEntityObject() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo
            Dim UserScheduleConfigInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo = Nothing
            Try
                ' The path is built from Application.StartupPath, so the file is looked for in the
                ' folder of the running executable and not in the current directory.
                Dim XMLFileName As String = String.Format("{0}\Cfggrl.xml", Application.StartupPath)
                Dim XMLFileInfo As New System.IO.FileInfo(XMLFileName)
                Dim XMLds As New DataSet

                If XMLFileInfo.Exists Then
                    XMLds.ReadXml(XMLFileName)
                    ' If any of these checks fails, execution skips past the With block and the
                    ' function ends without a Return, so the caller gets Nothing.
                    If XMLds.Tables IsNot Nothing AndAlso XMLds.Tables.Count > 0 AndAlso XMLds.Tables(0) IsNot Nothing AndAlso XMLds.Tables(0).Rows.Count > 0 Then
                        Dim row As DataRow = XMLds.Tables(0).Rows(0)
                        UserScheduleConfigInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo
                        With UserScheduleConfigInfo
                            ' HINI and HFIN are read without a null check. A DBNull value turns
                            ' into an empty string, while a missing column throws and ends in the
                            ' Catch.
                            .InitialHour = row.Item("HINI").ToString.Trim
                            .FinalHour = row.Item("HFIN").ToString.Trim
                            ' INTER and DANT are only assigned when they are not DBNull, so a null
                            ' leaves the entity's own default. Non-numeric text makes CInt throw.
                            If Not IsDBNull(row.Item("INTER")) Then .Interval = CInt(row.Item("INTER"))
                            If Not IsDBNull(row.Item("DANT")) Then .AnticipationDays = CInt(row.Item("DANT"))
                            ' PVEN is optional: it is checked with Columns.Contains, so files
                            ' written without that column still load.
                            If XMLds.Tables(0).Columns.Contains("PVEN") Then
                                If Not IsDBNull(row.Item("PVEN")) Then .ViewExpiredActivities = row.Item("PVEN").ToString.Trim
                            End If

                            ' Colors are stored as signed ARGB integers in text form. For example,
                            ' "-16777216" goes through CInt and then Color.FromArgb to give opaque
                            ' black, which is the value Save writes for Color.Black through
                            ' ToArgb, so the color round-trips.
                            If Not IsDBNull(row.Item("CFONC")) Then .BackgroundCancelledColor = Color.FromArgb(CInt(row.Item("CFONC").ToString.Trim))
                            If Not IsDBNull(row.Item("CFON")) Then .BackgroundColor = Color.FromArgb(CInt(row.Item("CFON").ToString.Trim))
                            If Not IsDBNull(row.Item("CFONT")) Then .BackgroundFinishedColor = Color.FromArgb(CInt(row.Item("CFONT").ToString.Trim))
                            If Not IsDBNull(row.Item("CFONP")) Then .BackgroundInProcessColor = Color.FromArgb(CInt(row.Item("CFONP").ToString.Trim))

                            If Not IsDBNull(row.Item("CDURC")) Then .DurationCancelledColor = Color.FromArgb(CInt(row.Item("CDURC").ToString.Trim))
                            If Not IsDBNull(row.Item("CDUR")) Then .DurationColor = Color.FromArgb(CInt(row.Item("CDUR").ToString.Trim))
                            If Not IsDBNull(row.Item("CDURT")) Then .DurationFinishedColor = Color.FromArgb(CInt(row.Item("CDURT").ToString.Trim))
                            If Not IsDBNull(row.Item("CDURP")) Then .DurationInProcessColor = Color.FromArgb(CInt(row.Item("CDURP").ToString.Trim))

                            If Not IsDBNull(row.Item("CTEXC")) Then .TextCancelledColor = Color.FromArgb(CInt(row.Item("CTEXC").ToString.Trim))
                            If Not IsDBNull(row.Item("CTEX")) Then .TextColor = Color.FromArgb(CInt(row.Item("CTEX").ToString.Trim))
                            If Not IsDBNull(row.Item("CTEXT")) Then .TextFinishedColor = Color.FromArgb(CInt(row.Item("CTEXT").ToString.Trim))
                            If Not IsDBNull(row.Item("CTEXP")) Then .TextInProcessColor = Color.FromArgb(CInt(row.Item("CTEXP").ToString.Trim))


                            ' The three ...F color columns are optional like PVEN. When a column
                            ' is absent, the matching property keeps whatever value the entity
                            ' starts with.
                            If XMLds.Tables(0).Columns.Contains("CFONF") Then
                                If Not IsDBNull(row.Item("CFONF")) Then .BackgroundFinalizadoColor = Color.FromArgb(CInt(row.Item("CFONF").ToString.Trim))
                            End If
                            If XMLds.Tables(0).Columns.Contains("CDURF") Then
                                If Not IsDBNull(row.Item("CDURF")) Then .DurationFinalizadoColor = Color.FromArgb(CInt(row.Item("CDURF").ToString.Trim))
                            End If
                            If XMLds.Tables(0).Columns.Contains("CTEXF") Then
                                If Not IsDBNull(row.Item("CTEXF")) Then .TextFinalizadoColor = Color.FromArgb(CInt(row.Item("CTEXF").ToString.Trim))
                            End If

                        End With
                        XMLds.Dispose()
                        Return UserScheduleConfigInfo
                    End If
                End If


            Catch ex As Exception
                ' The method name is put in front of the message, so a caller sees where the
                ' failure came from even after the original exception is dropped.
                Dim Msg As String = String.Format("CLS_ScheduleConfiguration.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
        ''' <summary>
        ''' Returns True after rewriting an existing file, and False when the file does not exist;
        ''' no file is created in that case. A Nothing argument throws first. The file must already
        ''' have table 0, row 0, and every column written unconditionally below, including PVEN,
        ''' because assigning to a missing row or column throws, and this method has no Catch.
        ''' </summary>
        Public Function Save(ByVal ScheduleUserConfigInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo) As Boolean
            If ScheduleUserConfigInfo Is Nothing Then
                Throw New Exception("No recibí la informacion de la configuracion de la agenda.")
            End If
            Dim XMLFileName As String = String.Format("{0}\Cfggrl.xml", Application.StartupPath)
            Dim XMLFileInfo As New System.IO.FileInfo(XMLFileName)
            Dim XMLds As New DataSet

            'Existe ya el archivo xml del catalogo?
            If XMLFileInfo.Exists Then
                'Si existe ---Hay 2 posibilidades-> a)El usuario quiere actualizar un registro existente 		b)El usuario no captura nada
                With ScheduleUserConfigInfo
                    ' The existing file is loaded first so that any other columns in the row
                    ' survive the rewrite and only the listed fields change.
                    XMLds.ReadXml(XMLFileName)


                    XMLds.Tables(0).Rows(0)("HINI") = .InitialHour
                    XMLds.Tables(0).Rows(0)("HFIN") = .FinalHour
                    XMLds.Tables(0).Rows(0)("INTER") = .Interval
                    ' When ReadXml has no schema it infers string columns, so INTER and DANT both
                    ' end up stored as text whether they are given as an integer or a string.
                    XMLds.Tables(0).Rows(0)("DANT") = .AnticipationDays.ToString

                    XMLds.Tables(0).Rows(0)("PVEN") = .ViewExpiredActivities


                    ' ToArgb gives the signed integer that GetEntityObject later parses back with
                    ' CInt and Color.FromArgb.
                    XMLds.Tables(0).Rows(0)("CDUR") = .DurationColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CTEX") = .TextColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CFON") = .BackgroundColor.ToArgb

                    XMLds.Tables(0).Rows(0)("CDURP") = .DurationInProcessColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CTEXP") = .TextInProcessColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CFONP") = .BackgroundInProcessColor.ToArgb

                    XMLds.Tables(0).Rows(0)("CDURT") = .DurationFinishedColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CTEXT") = .TextFinishedColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CFONT") = .BackgroundFinishedColor.ToArgb

                    XMLds.Tables(0).Rows(0)("CDURC") = .DurationCancelledColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CTEXC") = .TextCancelledColor.ToArgb
                    XMLds.Tables(0).Rows(0)("CFONC") = .BackgroundCancelledColor.ToArgb

                    ' The ...F columns are written only when the file already has them, which
                    ' matches how the loader treats them as optional.
                    If XMLds.Tables(0).Columns.Contains("CDURF") Then XMLds.Tables(0).Rows(0)("CDURF") = .DurationFinalizadoColor.ToArgb
                    If XMLds.Tables(0).Columns.Contains("CTEXF") Then XMLds.Tables(0).Rows(0)("CTEXF") = .TextFinalizadoColor.ToArgb
                    If XMLds.Tables(0).Columns.Contains("CFONF") Then XMLds.Tables(0).Rows(0)("CFONF") = .BackgroundFinalizadoColor.ToArgb

                    ' WriteXml replaces the whole file with the updated data.
                    XMLds.WriteXml(XMLFileName)
                End With
                XMLds.Dispose()
                Return True
            Else
                'No Existe?
            End If
            ' Reached only when the settings file does not exist.
            Return False
        End Function

    End Class
#End Region

    ''' <summary>
    ''' This is the internal book for schedule activity types. Every data operation is handed to the
    ''' DAL held in m_ActivityTypeDAL, and this class adds validation and the seeding of default
    ''' types.
    ''' </summary>
    Public Class CLS_ScheduleActivityTypes
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "TiposAct_Sistema"
        Public Const m_BookDescription As String = "Tipos de Actividades de la Agenda"
        ''' <summary>
        ''' Created once in the constructor and used by every data method. ConnectionString reads
        ''' and writes it directly.
        ''' </summary>
        Private m_ActivityTypeDAL As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ScheduleActivityTypeDAL
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True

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
        ''' Passes the value straight to the DAL without keeping a copy here, so the getter always
        ''' reflects what the DAL currently holds.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_ActivityTypeDAL.ConnectionString
            End Get
            Set(value As String)
                m_ActivityTypeDAL.ConnectionString = value
            End Set
        End Property

        Public Sub New()
            m_ActivityTypeDAL = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ScheduleActivityTypeDAL()
        End Sub

        ''' <summary>
        ''' Seeds only when the help table is Nothing or has no rows. For each of the five default
        ''' names it searches with a probe object that has only Name set, and inserts it only when
        ''' the search finds nothing. Running it again on a partly filled catalog therefore adds no
        ''' duplicate names. Errors are logged and rethrown.
        ''' </summary>
        Public Function CreateInitialCatalog() As Integer
            Try
                Dim HelpTable As DataTable = m_ActivityTypeDAL.GetSimpleHelpTable()
                If HelpTable Is Nothing OrElse Not HelpTable.Rows.Count > 0 Then
                    Dim ActivityType As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo()
                    ActivityType.Name = "Llamada por Teléfono"
                    Dim FoundTypes As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) = m_ActivityTypeDAL.FindBy(ActivityType)
                    If FoundTypes Is Nothing OrElse FoundTypes.Count = 0 Then m_ActivityTypeDAL.Insert(ActivityType)

                    ' A fresh entity is made for each name, so the object passed to the previous
                    ' Insert is not changed or reused.
                    ActivityType = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo()
                    ActivityType.Name = "Visita"
                    FoundTypes = m_ActivityTypeDAL.FindBy(ActivityType)
                    If FoundTypes Is Nothing OrElse FoundTypes.Count = 0 Then m_ActivityTypeDAL.Insert(ActivityType)

                    ActivityType = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo()
                    ActivityType.Name = "Comida"
                    FoundTypes = m_ActivityTypeDAL.FindBy(ActivityType)
                    If FoundTypes Is Nothing OrElse FoundTypes.Count = 0 Then m_ActivityTypeDAL.Insert(ActivityType)

                    ActivityType = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo()
                    ActivityType.Name = "Recorrido"
                    FoundTypes = m_ActivityTypeDAL.FindBy(ActivityType)
                    If FoundTypes Is Nothing OrElse FoundTypes.Count = 0 Then m_ActivityTypeDAL.Insert(ActivityType)

                    ActivityType = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo()
                    ActivityType.Name = "E-mail"
                    FoundTypes = m_ActivityTypeDAL.FindBy(ActivityType)
                    If FoundTypes Is Nothing OrElse FoundTypes.Count = 0 Then m_ActivityTypeDAL.Insert(ActivityType)
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_ScheduleActivityTypes.CreateInitialCatalog: " & ex.Message)
                Throw ex
            End Try
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_ActivityTypeDAL.GetSimpleHelpTable()
        End Function

        Public Function GetActivityType(Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo
            Return m_ActivityTypeDAL.GetActivityType(Id)
        End Function

        Public Function FindBy(ActivityTypeInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo)
            Return m_ActivityTypeDAL.FindBy(ActivityTypeInfo)
        End Function

        ''' <summary>
        ''' An Id of 0 means a new record, and the result of the DAL's Insert is returned. Any other
        ''' Id is updated and that same Id is returned, whatever Update reports. Invalid input never
        ''' reaches this branch, because ConfigurationIsValid throws instead of returning False.
        ''' </summary>
        Public Function Save(ActivityTypeInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As Integer
            If ConfigurationIsValid(ActivityTypeInfo) Then
                If ActivityTypeInfo.Id = 0 Then
                    Return m_ActivityTypeDAL.Insert(ActivityTypeInfo)
                Else
                    Dim UpdateResult As Integer = m_ActivityTypeDAL.Update(ActivityTypeInfo)
                    Return ActivityTypeInfo.Id
                End If
            End If
        End Function

        ''' <summary>
        ''' Reports problems by throwing, never by returning False, so True is the only value it
        ''' returns. Both a Nothing entity and a Nothing or empty Name are rejected.
        ''' </summary>
        Public Function ConfigurationIsValid(ActivityTypeInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As Boolean
            If ActivityTypeInfo Is Nothing Then Throw New Exception("No recibí la información del tipo de actividad que desea dar de alta.")
            If String.IsNullOrEmpty(ActivityTypeInfo.Name) Then Throw New Exception("No ha especificado el nombre del tipo de actividad.")
            Return True
        End Function

#Region "Template Data"
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns the literal True; it does not read m_FixedTableName.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds a single field: the mandatory, read-only text field "DescrTipo", labeled "Tipo",
        ''' at coordinates (5,5) in SectionType "E", with a length of 1000. Errors are logged and
        ''' rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateFieldCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection
                Dim NewField As New CLS_Template_Fields()

                With NewField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Tipo"
                    .FieldName = "DescrTipo"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                TemplateFields.Add(NewField)

                TemplateFieldCollection = TemplateFields
            Catch ex As Exception
                Console.WriteLine("CLS_SCHEDULE_ACTIVITYTYPES.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return TemplateFieldCollection
        End Function
#End Region

    End Class
End Namespace
