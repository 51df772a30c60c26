' Defines the stored configuration of a schedule view: its identity, the names of the appointment,
' status, label, resource and resource-status data sources, default times of day, filter ids,
' flyout HTML, start and end date rules, and per-source mappings of columns to fields. The nested
' mapping classes hold one source column name per field. The Mandatory and FieldType attributes
' mark which fields must be mapped and what type their values should have, so code reading these
' classes through reflection can check a mapping. DataResult bundles a configuration with the five
' loaded DataTables, the date range and layout XML.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks
    Public Class CLS_eSchedulesConfig_Info

#Region "Constants"

        ''' <summary>
        ''' String keys for each persisted setting, grouped by prefix: Apt for appointments, Res for
        ''' resources, Sta for statuses, Lbl for labels, StartDate and EndDate for the two date
        ''' rules. Most keys equal their constant name, so a key can be matched to the property it
        ''' feeds, e.g. StartDateIntervalValue to StartDateInfo.IntervalValue.
        ''' </summary>
        Public Class FieldName
            ''' <summary>
            ''' The Id setting is stored under the key NUM_DOC, so lookups must use this constant
            ''' rather than the literal text Id.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const OutOfInterval As String = "OutOfInterval"
            Public Const AptStartDateTimeOfDay As String = "AptStartDateTimeOfDay"
            Public Const AptEndDateTimeOfDay As String = "StartDateTimeOfDay"
            Public Const AptFilterId As String = "AptFilterId"
            Public Const ResFilterId As String = "ResFilterId"
            Public Const FlyoutHtmlText As String = "FlyoutHtmlText"
            Public Const StartDateType As String = "StartDateType"
            Public Const StartDate As String = "StartDate"
            Public Const StartDateBookName As String = "StartDateBookName"
            Public Const StartDateFieldName As String = "StartDateFieldName"
            Public Const StartDateId As String = "StartDateId"
            Public Const StartDateIntervalType As String = "StartDateIntervalType"
            Public Const StartDateIntervalValue As String = "StartDateIntervalValue"
            Public Const StartDateExclude As String = "StartDateExclude"
            Public Const EndDateType As String = "EndDateType"
            Public Const EndDate As String = "EndDate"
            Public Const EndDateBookName As String = "EndDateBookName"
            Public Const EndDateFieldName As String = "EndDateFieldName"
            Public Const EndDateId As String = "EndDateId"
            Public Const EndDateIntervalType As String = "EndDateIntervalType"
            Public Const EndDateIntervalValue As String = "EndDateIntervalValue"
            Public Const EndDateExclude As String = "EndDateExclude"
            Public Const AptDataSource As String = "AptDataSource"
            Public Const AptId As String = "AptId"
            Public Const AptSubject As String = "AptSubject"
            Public Const AptDescription As String = "AptDescription"
            Public Const AptEnd As String = "AptEnd"
            Public Const AptStart As String = "AptStart"
            Public Const AptAllDay As String = "AptAllDay"
            Public Const AptLabel As String = "AptLabel"
            Public Const AptStatus As String = "AptStatus"
            Public Const AptLocation As String = "AptLocation"
            Public Const AptResourceId As String = "AptResourceId"
            Public Const AptStaDataSource As String = "AptStaDataSource"
            Public Const AptStaId As String = "AptStaId"
            Public Const AptStaDisplayName As String = "AptStaDisplayName"
            Public Const AptStaColor As String = "AptStaColor"
            Public Const AptLblDataSource As String = "AptLblDataSource"
            Public Const AptLblId As String = "AptLblId"
            Public Const AptLblDisplayName As String = "AptLblDisplayName"
            Public Const AptLblColor As String = "AptLblColor"
            Public Const ResDataSource As String = "ResDataSource"
            Public Const ResId As String = "ResId"
            Public Const ResDisplayName As String = "ResDisplayName"
            Public Const ResParentId As String = "ResParentId"
            Public Const ResStatusId As String = "ResStatusId"
            Public Const ResStaDataSource As String = "ResStaDataSource"
            Public Const ResStaId As String = "ResStaId"
            Public Const ResStaDisplayName As String = "ResStaDisplayName"
            Public Const ResStaColor As String = "ResStaColor"
            Public Const ResStaImage As String = "ResStaImage"
        End Class

#End Region

        <DisplayName("Id")>
        Public Property Id As Integer
        <DisplayName("Clave")>
        Public Property Code As String
        <DisplayName("Nombre")>
        Public Property Name As String
        <DisplayName("Descripción")>
        Public Property Description As String
        <DisplayName("Fuera de intervalo")>
        Public Property OutOfInterval As Boolean
        ''' <summary>
        ''' Backing field that is Nothing until first assigned; the getter hides that from callers.
        ''' </summary>
        Private m_AppointmentDataSource As String
        <DisplayName("Origen de datos de catividades")>
        Public Property AppointmentDataSource As String
            Get
                ' A Nothing, empty or whitespace-only field is returned as "", so callers can test
                ' for an empty name without a null check; an instance whose property was never set
                ' returns "".
                Return If(String.IsNullOrWhiteSpace(m_AppointmentDataSource), "", m_AppointmentDataSource)
            End Get
            Set(ByVal value As String)
                ' Blank input is stored as "", so whitespace-only names never persist, while a
                ' non-blank value is kept unchanged, e.g. " Citas " keeps its spaces.
                m_AppointmentDataSource = If(String.IsNullOrWhiteSpace(value), "", value)
            End Set
        End Property
        ''' <summary>
        ''' This and the three data source properties below follow the same blank-to-empty rule in
        ''' both getter and setter.
        ''' </summary>
        Private m_AppointmentStatusDataSource As String
        <DisplayName("Origen de datos de estatus")>
        Public Property AppointmentStatusDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(m_AppointmentStatusDataSource), "", m_AppointmentStatusDataSource)
            End Get
            Set(ByVal value As String)
                m_AppointmentStatusDataSource = If(String.IsNullOrWhiteSpace(value), "", value)
            End Set
        End Property
        Private m_AppointmentLabelDataSource As String
        <DisplayName("Origen de datos de estiquetas")>
        Public Property AppointmentLabelDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(m_AppointmentLabelDataSource), "", m_AppointmentLabelDataSource)
            End Get
            Set(ByVal value As String)
                m_AppointmentLabelDataSource = If(String.IsNullOrWhiteSpace(value), "", value)
            End Set
        End Property
        Private m_ResourceDataSource As String
        <DisplayName("Origen de datos de recursos")>
        Public Property ResourceDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(m_ResourceDataSource), "", m_ResourceDataSource)
            End Get
            Set(ByVal value As String)
                m_ResourceDataSource = If(String.IsNullOrWhiteSpace(value), "", value)
            End Set
        End Property
        Private m_ResourceStatusDataSource As String
        <DisplayName("Origen de datos de estatus de recursos")>
        Public Property ResourceStatusDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(m_ResourceStatusDataSource), "", m_ResourceStatusDataSource)
            End Get
            Set(ByVal value As String)
                m_ResourceStatusDataSource = If(String.IsNullOrWhiteSpace(value), "", value)
            End Set
        End Property
        ''' <summary>
        ''' Times of day are kept as free strings; nothing in this class checks their format.
        ''' </summary>
        <DisplayName("Hora inicial default")>
        Public Property AptStartDateTimeOfDay As String
        <DisplayName("Hora final default")>
        Public Property AptEndDateTimeOfDay As String
        ''' <summary>
        ''' Filter ids are plain Integers and read as 0 when never set.
        ''' </summary>
        <DisplayName("Filtro de regístros")>
        Public Property AppointmentFilterId As Integer
        <DisplayName("Filtro de recursos")>
        Public Property ResourceFilterId As Integer
        <DisplayName("Flyout")>
        Public Property FlyoutHtmlText As String
        ''' <summary>
        ''' Each nested settings object is created with the instance, so a freshly built
        ''' configuration never has Nothing here, though a caller may still assign Nothing later.
        ''' </summary>
        Public Property StartDateInfo As CLS_StartDate_Info = New CLS_StartDate_Info
        Public Property EndDateInfo As CLS_EndDate_Info = New CLS_EndDate_Info
        Public Property AppointmentMapping As CLS_AppointmentMapping_Info = New CLS_AppointmentMapping_Info
        Public Property AppointmentStatusMapping As CLS_AppointmentStatusMapping_Info = New CLS_AppointmentStatusMapping_Info
        Public Property AppointmentLabelMapping As CLS_AppointmentLabelMapping_Info = New CLS_AppointmentLabelMapping_Info
        Public Property ResourceMapping As CLS_ResourceMapping_Info = New CLS_ResourceMapping_Info
        Public Property ResourceStatusMapping As CLS_ResourceStatusMapping_Info = New CLS_ResourceStatusMapping_Info

        ''' <summary>
        ''' NONE is the first member, so it is the value 0 an unset field of this enum holds.
        ''' </summary>
        Public Enum eFilterSection
            NONE
            APPOINTMENT
            RESOURCE
        End Enum
        ''' <summary>
        ''' The Description attributes carry the captions shown for each choice; INTERVAL has value
        ''' 0 and is therefore the Type of a newly created date rule.
        ''' </summary>
        Public Enum eDateType
            <Description("Intervalo")>
            INTERVAL
            <Description("Solicitar parámetro")>
            PARAMETER
            <Description("Campo de book")>
            BOOKFIELD
        End Enum
        ''' <summary>
        ''' CURRENT_DATE has value 0, so a new date rule's IntervalType starts as CURRENT_DATE with
        ''' IntervalValue 0.
        ''' </summary>
        Public Enum eIntervalType
            <Description("Fecha actual")>
            CURRENT_DATE
            <Description("Fecha específica")>
            SPECIFIC_DATE
            <Description("Días")>
            DAYS
            <Description("Semanas")>
            WEEKS
            <Description("Meses")>
            MONTHS
            <Description("Años")>
            YEARS
        End Enum

        ''' <summary>
        ''' Holds the fields for every date type at once; nothing here clears fields that the chosen
        ''' Type does not use. A new instance has StartDate equal to Date.MinValue, Nothing strings
        ''' and DocumentNumber 0.
        ''' </summary>
        Public Class CLS_StartDate_Info
            Public Property Type As eDateType
            Public Property StartDate As Date
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean
        End Class
        ''' <summary>
        ''' Same shape as the start rule, except the date property is named AptEndDate.
        ''' </summary>
        Public Class CLS_EndDate_Info
            Public Property Type As eDateType
            Public Property AptEndDate As Date
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean
        End Class

        ''' <summary>
        ''' Each property stores the name of a source column, not a value. Mandatory(True) marks
        ''' AppointmentId, Subject, Start and End as required. FieldType gives the type expected in
        ''' that column, e.g. Start names a column whose values should be Date although the name
        ''' itself is a String. Fields without FieldType declare no expected type.
        ''' </summary>
        Public Class CLS_AppointmentMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property AppointmentId As String
            <DisplayName("Asunto")>
            <Mandatory(True)>
            Public Property Subject As String
            <DisplayName("Fecha inicial")>
            <Mandatory(True)>
            <FieldType(GetType(Date))>
            Public Property Start As String
            <DisplayName("Fecha final")>
            <Mandatory(True)>
            <FieldType(GetType(Date))>
            Public Property [End] As String
            <DisplayName("Descripción")>
            Public Property Description As String
            <DisplayName("Todo el día")>
            <FieldType(GetType(Boolean))>
            Public Property AllDay As String
            <DisplayName("Etiqueta")>
            Public Property Label As String
            <DisplayName("Estatus")>
            Public Property Status As String
            <DisplayName("Ubicación")>
            Public Property Location As String
            <DisplayName("Id de recurso")>
            Public Property ResourceId As String
        End Class
        ''' <summary>
        ''' Status and label mappings share one shape: Id and DisplayName are required, and the
        ''' Color column is expected to hold Integer values.
        ''' </summary>
        Public Class CLS_AppointmentStatusMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <DisplayName("Nombre")>
            <Mandatory(True)>
            Public Property DisplayName As String
            <DisplayName("Color")>
            <FieldType(GetType(Integer))>
            Public Property Color As String
        End Class
        ''' <summary>
        ''' Same fields and attributes as the status mapping, kept as a separate type for the label
        ''' source.
        ''' </summary>
        Public Class CLS_AppointmentLabelMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <DisplayName("Nombre")>
            <Mandatory(True)>
            Public Property DisplayName As String
            <DisplayName("Color")>
            <FieldType(GetType(Integer))>
            Public Property Color As String
        End Class

        ''' <summary>
        ''' Only Id and DisplayName are required; no resource column declares an expected type.
        ''' </summary>
        Public Class CLS_ResourceMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <DisplayName("Nombre")>
            <Mandatory(True)>
            Public Property DisplayName As String
            <DisplayName("Id padre")>
            Public Property ParentId As String
            <DisplayName("Id estatus")>
            Public Property StatusId As String
        End Class
        ''' <summary>
        ''' Adds an Image column declared as String to the status shape; Color and Image are
        ''' optional.
        ''' </summary>
        Public Class CLS_ResourceStatusMapping_Info
            <DisplayName("Id")>
            <Mandatory(True)>
            Public Property Id As String
            <DisplayName("Nombre")>
            <Mandatory(True)>
            Public Property DisplayName As String
            <DisplayName("Color")>
            <FieldType(GetType(Integer))>
            Public Property Color As String
            <DisplayName("Imagen")>
            <FieldType(GetType(String))>
            Public Property Image As String
        End Class
        ''' <summary>
        ''' Bundles a configuration with one DataTable per mapped source, two pairs of dates and a
        ''' layout string, so they can be passed around as a single object. The class sets no
        ''' defaults, so each table starts as Nothing and each date as Date.MinValue.
        ''' </summary>
        Public Class DataResult
            Public Property SchedulesConfigInfo As CLS_eSchedulesConfig_Info
            Public Property TableAppointments As DataTable
            Public Property TableAppointmentStatuses As DataTable
            Public Property TableAppointmentLabels As DataTable
            Public Property TableResources As DataTable
            Public Property TableResourceStatuses As DataTable
            Public Property StartDate As Date
            Public Property EndDate As Date
            Public Property LimitStartDate As Date
            Public Property LimitEndDate As Date
            Public Property ScheduleLayoutXml As String
        End Class
        ''' <summary>
        ''' Usable on any target; the flag is fixed by the constructor and read back through Value.
        ''' Mandatory(False) is a distinct case from having no attribute at all, so readers must
        ''' check Value, not only whether the attribute is present.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class Mandatory
            Inherits Attribute
            Private m_Value As Boolean
            Public Overridable ReadOnly Property Value() As Boolean
                Get
                    Return m_Value
                End Get
            End Property
            'Constructor.
            Public Sub New(ByVal Value As Boolean)
                ' The constructor is the only place the flag is set, so an attribute instance
                ' never changes after creation.
                Me.m_Value = Value
            End Sub
        End Class
        ''' <summary>
        ''' Records the type a mapped column's values should have; GetType in the attribute argument
        ''' is resolved at compile time, so only fixed types can be given.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class FieldType
            Inherits Attribute
            Private m_Value As Type
            Public Overridable ReadOnly Property Value() As Type
                Get
                    Return m_Value
                End Get
            End Property
            Public Sub New(ByVal Value As Type)
                ' Stored once here and exposed read-only through Value.
                Me.m_Value = Value
            End Sub
        End Class
    End Class
End Namespace
