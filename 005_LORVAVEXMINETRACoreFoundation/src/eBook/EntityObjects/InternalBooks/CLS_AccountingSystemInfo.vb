' Holds the settings of one accounting system record: its key, name and description, plus integer
' or string ids that point to the books, catalogs and reports it uses, and two flag values kept as
' text. The nested CLS_DataBaseFields class supplies the column name for each value. Code that
' reads or writes rows can therefore look up a column through one constant instead of repeating
' the literal. The class does no loading, saving or checking. Every property just stores and
' returns what it was last given, and unset integers read as 0 while unset strings read as
' Nothing.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_AccountingSystemInfo

#Region "Members"

    ''' <summary>
    ''' Record key. Its column is "Num_Doc", not "Id", as CLS_DataBaseFields.Id shows.
    ''' </summary>
    Private m_Id As Integer

    Private m_Clave As String

    Private m_Nombre As String

    Private m_Descripcion As String
    ''' <summary>
    ''' Auto-implemented, unlike the m_ fields around it. The compiler supplies a hidden backing
    ''' field, so it behaves like the explicit properties and starts at 0.
    ''' </summary>
    Public Property IdBalanzaComprobacion As Integer
    Public Property IdBalanzaComprobacionAnual As Integer
    Private m_IdCatalogoCuentas As Integer

    Private m_IdCatalogoDeptos As Integer

    Private m_IdBookPolizas As Integer

    Private m_IdBookSaldos As Integer

    Private m_IdBookPresupuestos As Integer

    Private m_IdCapturaContable As Integer

    Private m_IdPolizasPorFecha As Integer

    Private m_IdPolizasXFechaResumen As Integer

    Private m_IdAuxMensual As Integer

    Private m_IdAuxAnual As Integer

    ''' <summary>
    ''' Kept as String rather than Boolean, so whatever text the column holds is passed through, and
    ''' reading it as yes or no is left to the caller.
    ''' </summary>
    Private m_EsEmpresaConsolidadora As String

    Private m_lBloquearEditarPolizas As String

#End Region

#Region "Methods"

    ''' <summary>
    ''' Column names keyed by property name, each a string literal. Most match their property, with
    ''' four exceptions: Id maps to "Num_Doc", IdBookRelacionCuentaDepto (property
    ''' BookRelacionCuentaDepto) maps to "BookRelCuentaDepto", lBloquearEditarPolizas maps to
    ''' "lEditarPolizas", and IdPolizasXFechaResumenDepto maps to "IdPolizasxFechaResumenDepto" with
    ''' a lower-case x. Renaming a property does not change its column, and changing a constant
    ''' changes every lookup that uses it.
    ''' </summary>
    Public Class CLS_DataBaseFields
        Public Const Id = "Num_Doc"
        Public Const Clave = "Clave"
        Public Const Nombre = "Nombre"
        Public Const Descripcion = "Descripcion"
        Public Const IdBalanzaComprobacion = "IdBalanzaComprobacion"
        Public Const IdBalanzaComprobacionAnual = "IdBalanzaComprobacionAnual"
        Public Const IdCatalogoCuentas = "IdCatalogoCuentas"
        Public Const IdCatalogoDeptos = "IdCatalogoDeptos"
        Public Const IdBookPolizas = "IdBookPolizas"
        Public Const IdBookSaldos = "IdBookSaldos"
        Public Const IdBookPresupuestos = "IdBookPresupuestos"
        Public Const IdCapturaContable = "IdCapturaContable"
        Public Const IdPolizasPorFecha = "IdPolizasPorFecha"
        Public Const IdPolizasXFechaResumen = "IdPolizasXFechaResumen"
        Public Const IdAuxMensual = "IdAuxMensual"
        Public Const IdAuxAnual = "IdAuxAnual"
        Public Const IdBookRelacionCuentaDepto = "BookRelCuentaDepto"
        Public Const IdAuxiliarMensualDepto = "IdAuxiliarMensualDepto"
        Public Const IdAuxiliarMensualDeptoNivel = "IdAuxiliarMensualDeptoNivel"
        Public Const IdAuxiliarAnualDepto = "IdAuxiliarAnualDepto"
        Public Const IdAuxiliarAnualDeptoNivel = "IdAuxiliarAnualDeptoNivel"
        Public Const IdPolizasXFechaResumenDepto = "IdPolizasxFechaResumenDepto"
        Public Const IdEstadoResultados = "IdEstadoResultados"
        Public Const IdEstadoResultadosxDepto = "IdEstadoResultadosxDepto"
        Public Const IdBalanceGeneral = "IdBalanceGeneral"
        Public Const EsEmpresaConsolidadora = "EsEmpresaConsolidadora"
        Public Const lBloquearEditarPolizas = "lEditarPolizas"
    End Class

#End Region

#Region "Properties"

    ''' <summary>
    ''' Explicit property over m_Id. The getter and setter add no checks, so 0 or a negative value
    ''' is stored as given.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    Public Property Clave() As String
        Get
            Return m_Clave
        End Get
        Set(ByVal Value As String)
            m_Clave = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return m_Nombre
        End Get
        Set(ByVal Value As String)
            m_Nombre = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return m_Descripcion
        End Get
        Set(ByVal Value As String)
            m_Descripcion = Value
        End Set
    End Property

    Public Property IdCatalogoCuentas() As Integer
        Get
            Return m_IdCatalogoCuentas
        End Get
        Set(ByVal Value As Integer)
            m_IdCatalogoCuentas = Value
        End Set
    End Property

    Public Property IdCatalogoDeptos() As Integer
        Get
            Return m_IdCatalogoDeptos
        End Get
        Set(ByVal Value As Integer)
            m_IdCatalogoDeptos = Value
        End Set
    End Property

    Public Property IdBookPolizas() As Integer
        Get
            Return m_IdBookPolizas
        End Get
        Set(ByVal Value As Integer)
            m_IdBookPolizas = Value
        End Set
    End Property

    Public Property IdBookSaldos() As Integer
        Get
            Return m_IdBookSaldos
        End Get
        Set(ByVal Value As Integer)
            m_IdBookSaldos = Value
        End Set
    End Property

    Public Property IdBookPresupuestos() As Integer
        Get
            Return m_IdBookPresupuestos
        End Get
        Set(ByVal Value As Integer)
            m_IdBookPresupuestos = Value
        End Set
    End Property

    Public Property IdCapturaContable() As Integer
        Get
            Return m_IdCapturaContable
        End Get
        Set(ByVal value As Integer)
            m_IdCapturaContable = value
        End Set
    End Property

    Public Property IdPolizasPorFecha() As Integer
        Get
            Return m_IdPolizasPorFecha
        End Get
        Set(ByVal Value As Integer)
            m_IdPolizasPorFecha = Value
        End Set
    End Property

    Public Property IdPolizasXFechaResumen() As Integer
        Get
            Return m_IdPolizasXFechaResumen
        End Get
        Set(ByVal Value As Integer)
            m_IdPolizasXFechaResumen = Value
        End Set
    End Property

    Public Property IdAuxMensual() As Integer
        Get
            Return m_IdAuxMensual
        End Get
        Set(ByVal Value As Integer)
            m_IdAuxMensual = Value
        End Set
    End Property

    Public Property IdAuxAnual() As Integer
        Get
            Return m_IdAuxAnual
        End Get
        Set(ByVal Value As Integer)
            m_IdAuxAnual = Value
        End Set
    End Property

    Public Property EsEmpresaConsolidadora() As String
        Get
            Return m_EsEmpresaConsolidadora
        End Get
        Set(ByVal Value As String)
            m_EsEmpresaConsolidadora = Value
        End Set
    End Property

    Public Property lBloquearEditarPolizas() As String
        Get
            Return m_lBloquearEditarPolizas
        End Get
        Set(ByVal Value As String)
            m_lBloquearEditarPolizas = Value
        End Set
    End Property

    ''' <summary>
    ''' The properties from here on are auto-implemented. BookRelacionCuentaDepto is an Integer,
    ''' while the department and statement ids below are Strings, so moving values between these and
    ''' the Integer ids above needs a conversion.
    ''' </summary>
    Public Property BookRelacionCuentaDepto As Integer
    Public Property IdAuxiliarMensualDepto As String
    Public Property IdAuxiliarMensualDeptoNivel As String
    Public Property IdAuxiliarAnualDepto As String
    Public Property IdAuxiliarAnualDeptoNivel As String
    Public Property IdPolizasXFechaResumenDepto As String
    Public Property IdEstadoResultados As String
    Public Property IdEstadoResultadosxDepto As String
    Public Property IdBalanceGeneral As String

#End Region

End Class
End Namespace
