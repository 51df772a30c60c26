' Holds one dashboard operation configuration record as a plain set of read/write properties.
' Nothing in it loads, saves or validates data; values are only stored and returned, so callers
' fill and read it directly.
#Region "Namespace"
Namespace eBOOK.DataLayer
#End Region

''' <summary>
''' Every property is a direct pass-through to its backing field, with no checks or side effects, so
''' any value a caller assigns, including Nothing for strings, is returned unchanged.
''' </summary>
Public Class CLS_DashBoardOperationConfig

    Private m_Id As Integer
    ''' <summary>
    ''' String fields start as "" rather than Nothing, so reading a string property before it is set
    ''' gives an empty string instead of a null reference.
    ''' </summary>
    Private m_Encabezado As String = ""
    Private m_CNivelD As String = ""
    Private m_Departamento As String = ""
    Private m_Oper1 As String = ""
    Private m_Oper2 As String = ""
    Private m_Oper3 As String = ""
    ''' <summary>
    ''' As a Boolean field it starts as False until a caller sets it.
    ''' </summary>
    Private m_Print_Row As Boolean
    Private m_C100 As String = ""
    Private m_D100 As String = ""
    ''' <summary>
    ''' nVar and Renglon, like Id, start at 0 and accept any Integer, including negative values,
    ''' since the setters do no range checks.
    ''' </summary>
    Private m_nVar As Integer
    Private m_Renglon As Integer
    Private m_Anexo As String = ""
    Private m_CampoCrystal1 As String = ""
    Private m_CampoCrystal2 As String = ""
    Private m_CampoCrystal3 As String = ""
    Private m_CuentaContable As String = ""

    ''' <summary>
    ''' Id is never filled from a database here; it keeps whatever the caller assigns and is 0 on a
    ''' new instance.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property Encabezado() As String
        Get
            Return m_Encabezado
        End Get
        Set(ByVal value As String)
            m_Encabezado = value
        End Set
    End Property

    Public Property CNivelD() As String
        Get
            Return m_CNivelD
        End Get
        Set(ByVal value As String)
            m_CNivelD = value
        End Set
    End Property

    Public Property Departamento() As String
        Get
            Return m_Departamento
        End Get
        Set(ByVal value As String)
            m_Departamento = value
        End Set
    End Property

    Public Property Oper1() As String
        Get
            Return m_Oper1
        End Get
        Set(ByVal value As String)
            m_Oper1 = value
        End Set
    End Property

    Public Property Oper2() As String
        Get
            Return m_Oper2
        End Get
        Set(ByVal value As String)
            m_Oper2 = value
        End Set
    End Property

    Public Property Oper3() As String
        Get
            Return m_Oper3
        End Get
        Set(ByVal value As String)
            m_Oper3 = value
        End Set
    End Property

    Public Property Print_Row() As Boolean
        Get
            Return m_Print_Row
        End Get
        Set(ByVal value As Boolean)
            m_Print_Row = value
        End Set
    End Property

    Public Property C100() As String
        Get
            Return m_C100
        End Get
        Set(ByVal value As String)
            m_C100 = value
        End Set
    End Property

    Public Property D100() As String
        Get
            Return m_D100
        End Get
        Set(ByVal value As String)
            m_D100 = value
        End Set
    End Property

    Public Property nVar() As Integer
        Get
            Return m_nVar
        End Get
        Set(ByVal value As Integer)
            m_nVar = value
        End Set
    End Property

    Public Property Renglon() As Integer
        Get
            Return m_Renglon
        End Get
        Set(ByVal value As Integer)
            m_Renglon = value
        End Set
    End Property

    Public Property Anexo() As String
        Get
            Return m_Anexo
        End Get
        Set(ByVal value As String)
            m_Anexo = value
        End Set
    End Property

    ''' <summary>
    ''' CampoCrystal1 through CampoCrystal3 are three independent string slots with the same ""
    ''' default; setting one does not affect the others.
    ''' </summary>
    Public Property CampoCrystal1() As String
        Get
            Return m_CampoCrystal1
        End Get
        Set(ByVal value As String)
            m_CampoCrystal1 = value
        End Set
    End Property

    Public Property CampoCrystal2() As String
        Get
            Return m_CampoCrystal2
        End Get
        Set(ByVal value As String)
            m_CampoCrystal2 = value
        End Set
    End Property

    Public Property CampoCrystal3() As String
        Get
            Return m_CampoCrystal3
        End Get
        Set(ByVal value As String)
            m_CampoCrystal3 = value
        End Set
    End Property

    ''' <summary>
    ''' CuentaContable is stored as text, not as a number, so any formatting or leading zeros in the
    ''' assigned value are kept exactly as given.
    ''' </summary>
    Public Property CuentaContable() As String
        Get
            Return m_CuentaContable
        End Get
        Set(ByVal value As String)
            m_CuentaContable = value
        End Set
    End Property

End Class
End Namespace
