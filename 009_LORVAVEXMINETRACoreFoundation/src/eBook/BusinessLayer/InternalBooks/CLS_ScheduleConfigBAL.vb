' Manages schedule configurations as an internal book, passing reads, saves, deletes and listings
' to one CLS_ScheduleConfigDAL created in the constructor. ConnectionString forwards to that DAL,
' so it must be set before any data call, including the default-schedule install, which copies it
' into a second data-layer object. Save runs ConfigurationIsValid, then creates a view, then
' inserts or updates, reporting problems in message boxes rather than throwing. The IInternalBook
' members return the constant book name, description, version and fixed-table flag, and a 21-field
' template layout for the configuration form.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_ScheduleConfigBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' The name, description and version constants are returned as they stand by the
        ''' IInternalBook properties below.
        ''' </summary>
        Public Const m_BookName As String = "iScheduleConfig"
        Public Const m_BookDescription As String = "Configuracion de Agendas"
        Public Const m_Version As String = "4.2.8.9"
        ''' <summary>
        ''' The code under which GetOrInstallDefaultSchedule both searches for and creates the
        ''' default schedule, so the lookup finds the record the install made.
        ''' </summary>
        Public Const m_DefaultAgendaCode As String = "iAgendaSistema"
        ''' <summary>
        ''' The only data-access object for this class: every query, save and delete goes through
        ''' it, and it holds the connection string.
        ''' </summary>
        Dim m_ScheduleConfigDAL As CLS_ScheduleConfigDAL

#Region " Template Configuration "

        ''' <summary>
        ''' Returned by FixedHeaderTable.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

#End Region

        ''' <summary>
        ''' Declared Overloads so it hides the inherited member of the same name; values written
        ''' here go to the DAL only.
        ''' </summary>
        Public Overloads Property ConnectionString() As String
            Get
                Return m_ScheduleConfigDAL.ConnectionString
            End Get
            Set(value As String)
                m_ScheduleConfigDAL.ConnectionString = value
            End Set
        End Property

        Public Sub New()
            m_ScheduleConfigDAL = New CLS_ScheduleConfigDAL
        End Sub

        ''' <summary>
        ''' Lookup by numeric Id; the overload below looks up by Code.
        ''' </summary>
        Public Function GetScheduleConfig(ByVal Id As Integer) As CLS_ScheduleConfigInfo
            Return m_ScheduleConfigDAL.GetScheduleConfig(Id)
        End Function

        Public Function GetScheduleConfig(ByVal Code As String) As CLS_ScheduleConfigInfo
            Return m_ScheduleConfigDAL.GetScheduleConfig(Code)
        End Function

        ''' <summary>
        ''' Checks run in a fixed order and stop at the first failure: null object, BookId, Code,
        ''' Id, Name. A failure is thrown, caught below and shown in a modal message box, and the
        ''' function then falls out of the Try without a Return, so it yields the Boolean default
        ''' False. Val gives 0 for text that does not start with a number, so a BookId of "abc"
        ''' fails exactly like 0.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal ConfigurationInfo As CLS_ScheduleConfigInfo) As Boolean
            Try
                If ConfigurationInfo Is Nothing Then
                    Throw New Exception("No recibi un objeto ConfigurationInfo")
                End If
                ' Val reads the leading number, so "12x" passes as 12 while "0" and "" fail.
                If Val(ConfigurationInfo.BookId) <= 0 Then
                    Throw New Exception("No recibimos el BookId.")
                ElseIf String.IsNullOrEmpty(ConfigurationInfo.Code) Then
                    Throw New Exception("No recibimos el Codigo.")
                ElseIf String.IsNullOrEmpty(ConfigurationInfo.Id) Then
                    Throw New Exception("No recibimos el Id.")
                ElseIf String.IsNullOrEmpty(ConfigurationInfo.Name) Then
                    Throw New Exception("No recibimos el Nombre.")
                Else

                    Return True
                End If

            Catch ex As Exception
                MessageBox.Show("Operación Invalida,  " & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Function

        ''' <summary>
        ''' Returns the new id from Insert when Id is 0, the same Id when an update touched at least
        ''' one row, and -1 when validation fails or no row changed. For example, Id 7 with Update
        ''' returning 1 gives 7, and with Update returning 0 gives -1. An exception is shown in a
        ''' message box and the function returns the Integer default 0.
        ''' </summary>
        Public Function Save(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As Integer
            Try
                If ConfigurationIsValid(ScheduleConfigInfo) Then
                    ' Runs before both the insert and the update paths; if it throws, neither
                    ' write happens and the Catch below handles it.
                    Call m_ScheduleConfigDAL.CreateView(ScheduleConfigInfo)
                    If ScheduleConfigInfo.Id = 0 Then
                        Return m_ScheduleConfigDAL.Insert(ScheduleConfigInfo)

                    Else
                        Dim _rowsUpdated As Integer = m_ScheduleConfigDAL.Update(ScheduleConfigInfo)
                        If _rowsUpdated > 0 Then
                            Return ScheduleConfigInfo.Id
                        Else
                            Return -1
                        End If
                    End If
                Else
                    Return -1
                End If
            Catch ex As Exception
                MessageBox.Show("Error en Save: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Function

        ''' <summary>
        ''' Returns whatever the DAL reports for the delete, with no validation or message box.
        ''' </summary>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            Return m_ScheduleConfigDAL.Delete(ConfigurationID)
        End Function

        ''' <summary>
        ''' Returns the id of the record stored under m_DefaultAgendaCode, creating it first when it
        ''' is missing. Unlike Save, this path skips ConfigurationIsValid and CreateView, and it
        ''' throws instead of showing a message box.
        ''' </summary>
        Public Function GetOrInstallDefaultSchedule() As Integer
            Dim _instance As CLS_ScheduleConfigInfo = m_ScheduleConfigDAL.GetScheduleConfig(m_DefaultAgendaCode)
            ' An instance with Id 0 or less counts as absent, so the code falls through to the
            ' install.
            If _instance IsNot Nothing AndAlso _instance.Id > 0 Then
                Return _instance.Id
            End If
            ' A second data-layer object built here gets this instance's ConnectionString, which
            ' in turn is read from m_ScheduleConfigDAL.
            Dim _configBooks As New DataLayer.CLS_Conf_Bloq With {
                .ConnectionString = ConnectionString
            }
            ' The book named Agenda_Sistema must already exist; a result of 0 or less aborts the
            ' install with the exception below.
            Dim _bookId As Integer = _configBooks.GetBookId("Agenda_Sistema")
            If _bookId > 0 Then
                ' Id is left at its default, so Insert treats the record as new. EsAvanzada "N"
                ' fits the one-character length declared for that field in the template.
                _instance = New CLS_ScheduleConfigInfo With {
                    .BookId = _bookId,
                    .Code = m_DefaultAgendaCode,
                    .Description = "Configuracion para poder ingresar a la agenda basica del sistema minetra.",
                    .Name = "Agenda del Sistema",
                    .Notificar = True,
                    .EsAvanzada = "N"
                }
                ' The value Insert returns is passed straight back to the caller as the default
                ' schedule's id.
                Return m_ScheduleConfigDAL.Insert(_instance)
            Else
                Throw New Exception("No se encontró el book principal de la agenda del sistema.")
            End If
        End Function

        ''' <summary>
        ''' Passes the given info object to the DAL unchanged as the search criteria.
        ''' </summary>
        Public Function FindBy(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo) As List(Of CLS_ScheduleConfigInfo)
            Return m_ScheduleConfigDAL.FindBy(ScheduleConfigInfo)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_ScheduleConfigDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Rethrows with the method name prefixed to the message. The new exception gets no
        ''' InnerException, so only the original message survives, not its type or stack trace.
        ''' </summary>
        Public Function GetSchedulesConfig() As DataTable
            Try
                Return m_ScheduleConfigDAL.GetSchedulesConfig
            Catch ex As Exception
                Throw New Exception(String.Format("GetSchedulesConfig: {0}", ex.Message))
            End Try
        End Function
#Region " Template Propertyies "
        ''' <summary>
        ''' These four read-only properties satisfy IInternalBook by returning the class constants
        ''' above.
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

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        ''' <summary>
        ''' Builds a new collection on each call, with 21 fields stacked in one column at X 5. Y
        ''' starts at 5 and grows by 20 per field up to 405. TabIndex grows by 5 from 0 to 95,
        ''' except that Notificar repeats 45. SectionType is "E" for every field.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim aFieldCollection As New CLS_Template_Field_Collection
            ' Reused for every field; each block assigns a fresh instance before setting
            ' properties and adding it.
            Dim aField As CLS_Template_Fields

            aField = New CLS_Template_Fields
            With aField
                ' Mandatory key field, matching the Code check in ConfigurationIsValid.
                .BaseField = CampoBase.Clave
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave"
                .FieldName = "Code"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' Mandatory, matching the Name check in ConfigurationIsValid; up to 50 characters.
                .BaseField = CampoBase.Nombre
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
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' Optional free text of up to 500 characters.
                .BaseField = CampoBase.Descripcion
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
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' Mandatory number holding the owning book's id, the same value
                ' ConfigurationIsValid requires to be above 0.
                .BaseField = CampoBase.ClaveLocalizacion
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
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' Help1Id, Help2Id and Help3Id are optional numbers with letters B, C and D.
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Id Ayuda 1"
                .FieldName = "Help1Id"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "B"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Id Ayuda 2"
                .FieldName = "Help2Id"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "C"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Id Ayuda 3"
                .FieldName = "Help3Id"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "D"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 30
            End With
            aFieldCollection.Add(aField)

            ' Defaults to 0 and uses letter E, which SeguimientoAlTerminar and Notificar also use.
            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 145
                .DefaultValue = 0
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
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' The only field with base type Foraneo; text of up to 500 characters.
                .BaseField = CampoBase.Foraneo
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "ViewName"
                .FieldName = "ViewName"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 185
                .DefaultValue = 0
                .Description = "Seguimiento al Terminar"
                .FieldName = "SeguimientoAlTerminar"
                ' SINO type with default 0; Notificar below has the same setup.
                .FieldType = "SINO"
                .isMandatory = False
                .Letter = "E"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 45
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 205
                .DefaultValue = 0
                ' GetOrInstallDefaultSchedule sets this to True on the default record.
                .Description = "Notificar"
                .FieldName = "Notificar"
                .FieldType = "SINO"
                .isMandatory = False
                .Letter = "E"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                ' Shares TabIndex 45 with SeguimientoAlTerminar above.
                .TabIndex = 45
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' CampoFiltroHelp2, ValorFiltroHelp2 and FiltroCadenaHelp2 are optional
                ' 500-character text fields.
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "CampoFiltroHelp2"
                .FieldName = "CampoFiltroHelp2"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 50
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 245
                .Description = "ValorFiltroHelp2"
                .FieldName = "ValorFiltroHelp2"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 55
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 265
                .Description = "FiltroCadenaHelp2"
                .FieldName = "FiltroCadenaHelp2"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 500
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 60
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                ' ReportId1 to ReportId3 and MailTemplateId1 to MailTemplateId3 are optional
                ' numbers defaulting to 0, placed at Y 285 to 385.
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 285
                .DefaultValue = 0
                .Description = "ReportId1"
                .FieldName = "ReportId1"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 65
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 305
                .DefaultValue = 0
                .Description = "ReportId2"
                .FieldName = "ReportId2"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 70
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 325
                .DefaultValue = 0
                .Description = "ReportId3"
                .FieldName = "ReportId3"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 75
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 345
                .DefaultValue = 0
                .Description = "MailTemplateId1"
                .FieldName = "MailTemplateId1"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 80
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 365
                .DefaultValue = 0
                .Description = "MailTemplateId2"
                .FieldName = "MailTemplateId2"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 85
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 385
                .DefaultValue = 0
                .Description = "MailTemplateId3"
                .FieldName = "MailTemplateId3"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 90
            End With
            aFieldCollection.Add(aField)

            aField = New CLS_Template_Fields
            With aField
                .BaseField = CampoBase.Nulo
                .Coord_X = 5
                .Coord_Y = 405
                .Description = "EsAvanzada"
                .FieldName = "EsAvanzada"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                ' One character wide, enough for the "N" written by the default-schedule install.
                .Length = 1
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 95
            End With
            aFieldCollection.Add(aField)

            ' The caller gets the collection in insertion order, which also runs from top to
            ' bottom by Y.
            Return aFieldCollection

        End Function


#End Region

    End Class

End Namespace
