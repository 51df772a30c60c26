' Describes one named variable of a module: its module, name, description, data type as text,
' creation date and mode. Every property is a plain wrapper over a private field and carries
' System.ComponentModel attributes that a PropertyGrid reads to label, group and describe it.
' FieldName pairs each property with an upper-case external field name. No field has an
' initializer, so the strings start as Nothing and CreateDate starts as Date.MinValue.
Imports System.ComponentModel

Namespace Welravia.EntityObjects
Public Class CLS_ModuleVariablesInfo

    Private m_ModuleName As String
    Private m_VariableName As String
    Private m_Description As String
    Private m_type As String
    Private m_CreateDate As Date
    Private m_Mode As String

    Public Class FieldName
        Public Const ModuleName = "MODULE_NAME"
        Public Const VariableName = "VAR_NAME"
        Public Const Description = "VAR_DESC"
        Public Const Type = "VAR_TYPE"
        Public Const CreateDate = "CREATE_DATE"
        Public Const Mode = "VAR_MODE"
    End Class

    ''' <summary>
    ''' DisplayName is the label a PropertyGrid shows, Category is the group the property falls
    ''' under, and Description is the help text. ReadOnly(False) lets the grid edit the value. The
    ''' same attribute set repeats on each property below.
    ''' </summary>
    <Description("Indica el nombre del modulo de minetra."),
    DisplayName("Nombre del Modulo"),
    Category("Datos"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(False),
    DesignOnly(False)>
    Public Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            m_ModuleName = value
        End Set
    End Property

    <Description("Indica el nombre de la variable para minetra."),
    DisplayName("Nombre de Variable"),
    Category("Datos"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(False),
    DesignOnly(False)>
    Public Property VariableName() As String
        Get
            Return m_VariableName
        End Get
        Set(ByVal value As String)
            m_VariableName = value
        End Set
    End Property

    <Description("Indica la descripcion de la variable."),
    DisplayName("Descripcion"),
    Category("Datos"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(False),
    DesignOnly(False)>
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    <Description("Indica el tipo de dato de la variable de minetra."),
    DisplayName("Tipo de dato"),
    Category("Datos"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(False),
    DesignOnly(False)>
    Public Property Type() As String
        Get
            Return m_type
        End Get
        Set(ByVal value As String)
            m_type = value
        End Set
    End Property
    ''' <summary>
    ''' This is the only property in category Fecha, while the others share Datos, so a categorized
    ''' grid shows it in a group of its own.
    ''' </summary>
    <Description("indica la fecha de creacion del regitro."),
    DisplayName("Fecha de creacion"),
    Category("Fecha"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(False),
    DesignOnly(False)>
    Public Property CreateDate() As Date
        Get
            Return m_CreateDate
        End Get
        Set(ByVal value As Date)
            m_CreateDate = value
        End Set
    End Property

    ''' <summary>
    ''' Mode is free text with no check, so any string is stored as given, not only an input or
    ''' output marker.
    ''' </summary>
    <Description("Indica si l a variable es de entrada o salida"),
    DisplayName("Modalidad"),
    Category("Datos"),
    Browsable(True),
    Bindable(False),
    [ReadOnly](False),
    DesignOnly(False)>
    Public Property Mode() As String
        Get
            Return m_Mode
        End Get
        Set(ByVal value As String)
            m_Mode = value
        End Set
    End Property

End Class
End Namespace
