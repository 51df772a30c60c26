' Loads one CLS_Conf_TransfVirtual record, either new or found by book id, and exposes its values
' as plain properties. Both constructors fill dataObject first and then call transferProperties,
' which copies every field from it in one pass. After construction the class works only on its own
' copies: setters change those fields alone, and no member here writes them back to dataObject or
' reloads it.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer


#Region "CLS_CONF_TRANSFVIRTUAL_LOGIC"

    Public Class CLS_CONF_TRANSFVIRTUAL_LOGIC

        ''' <summary>
        ''' Set only by the constructors and read only by transferProperties; it stays referenced
        ''' after the copy, but nothing here reads it again.
        ''' </summary>
        Dim dataObject As CLS_Conf_TransfVirtual
        ''' <summary>
        ''' transferProperties overwrites these fields in both constructors, so their initializers
        ''' never survive construction. For example, m_uservidor ends up as whatever
        ''' dataObject.UServidor holds, which may be Nothing.
        ''' </summary>
        Private m_uid As Integer
        Private m_ucve_bloq As Integer
        Private m_uservidor As String = ""
        Private m_uusuario As String = ""
        Private m_upassword As String = ""
        Private m_udatabase As String = ""
        Private m_utableschema As String = ""
        Private m_utable As String = ""
        Private m_ukeycol As String = ""
        Private m_utabequiv As String = ""
        Private m_ustoredprocedure As String = ""
        Private m_uavanceact As Integer
        ''' <summary>
        ''' An Integer rather than a Boolean; its value is whatever the data object holds, and
        ''' nothing here limits it to particular values.
        ''' </summary>
        Private m_useFile As Integer
        Private m_FileName As String
        Private m_WorkSheet As String

        'Se manejan arreglos porque es posible que un "book" tenga varias columnas "Key_Col"
        Private KeyColNames_ As String()

        Private m_Protocolo As String
        Private m_Puerto As Integer
        Private m_Service_Name As String

        Private m_ProveedorBD As Integer

        ''' <summary>
        ''' UId is copied from dataObject.UId; changing it here does not change which record
        ''' dataObject refers to.
        ''' </summary>
        Public Property UId() As Integer
            Get
                Return m_uid
            End Get
            Set(ByVal value As Integer)
                m_uid = value
            End Set
        End Property

        'Esta propiedad me permite saber si se utilizó un archivo como fuente de datos.
        Public Property UseFile() As Integer
            Get
                Return m_useFile
            End Get
            Set(ByVal value As Integer)
                m_useFile = value
            End Set
        End Property


        Public Property UCve_bloq() As Integer
            Get
                Return m_ucve_bloq
            End Get
            Set(ByVal Value As Integer)
                m_ucve_bloq = Value
            End Set
        End Property

        Public Property UServidor() As String
            Get
                Return m_uservidor
            End Get
            Set(ByVal Value As String)
                m_uservidor = Value
            End Set
        End Property

        Public Property UUsuario() As String
            Get
                Return m_uusuario
            End Get
            Set(ByVal Value As String)
                m_uusuario = Value
            End Set
        End Property

        Public Property UPassword() As String
            Get
                Return m_upassword
            End Get
            Set(ByVal Value As String)
                m_upassword = Value
            End Set
        End Property

        Public Property UDatabase() As String
            Get
                Return m_udatabase
            End Get
            Set(ByVal Value As String)
                m_udatabase = Value
            End Set
        End Property

        Public Property UTableSchema() As String
            Get
                Return m_utableschema
            End Get
            Set(ByVal Value As String)
                m_utableschema = Value
            End Set
        End Property

        Public Property UTable() As String
            Get
                Return m_utable
            End Get
            Set(ByVal Value As String)
                m_utable = Value
            End Set
        End Property

        ''' <summary>
        ''' UKeyCol holds a single string while KeyColNames holds an array; transferProperties fills
        ''' each one separately from the data object, and nothing here keeps them consistent when
        ''' one is set.
        ''' </summary>
        Public Property UKeyCol() As String
            Get
                Return m_ukeycol
            End Get
            Set(ByVal Value As String)
                m_ukeycol = Value
            End Set
        End Property

        Public Property UTabEquiv() As String
            Get
                Return m_utabequiv
            End Get
            Set(ByVal Value As String)
                m_utabequiv = Value
            End Set
        End Property

        Public Property UStoredProcedure() As String
            Get
                Return m_ustoredprocedure
            End Get
            Set(ByVal Value As String)
                m_ustoredprocedure = Value
            End Set
        End Property

        Public Property UAvanceAct() As Integer
            Get
                Return m_uavanceact
            End Get
            Set(ByVal Value As Integer)
                m_uavanceact = Value
            End Set
        End Property

        Public Property FileName() As String
            Get
                Return m_FileName
            End Get
            Set(ByVal Value As String)
                m_FileName = Value
            End Set
        End Property

        Public Property WorkSheet() As String
            Get
                Return m_WorkSheet
            End Get
            Set(ByVal Value As String)
                m_WorkSheet = Value
            End Set
        End Property

        'Se manejan arreglos porque es posible que un "book" tenga varias columnas "Key_Col"
        Public Property KeyColNames() As String()
            Get
                Return KeyColNames_
            End Get
            Set(ByVal Value As String())
                KeyColNames_ = Value
            End Set
        End Property

        Public Property Protocolo() As String
            Get
                Return m_Protocolo
            End Get
            Set(ByVal value As String)
                m_Protocolo = value
            End Set
        End Property

        Public Property Puerto() As Integer
            Get
                Return m_Puerto
            End Get
            Set(ByVal value As Integer)
                m_Puerto = value
            End Set
        End Property

        Public Property Service_Name() As String
            Get
                Return m_Service_Name
            End Get
            Set(ByVal value As String)
                m_Service_Name = value
            End Set
        End Property

        Public Property ProveedorBD() As Integer
            Get
                Return m_ProveedorBD
            End Get
            Set(ByVal value As Integer)
                m_ProveedorBD = value
            End Set
        End Property

        ''' <summary>
        ''' A fresh CLS_Conf_TransfVirtual is created, so the properties start from that object's
        ''' defaults, not from the initializers in this class.
        ''' </summary>
        Public Sub New()
            dataObject = New CLS_Conf_TransfVirtual()
            transferProperties()
        End Sub

        ''' <summary>
        ''' bookId goes straight to the data object's lookup, which must return an object, because
        ''' transferProperties reads its members with no Nothing check.
        ''' </summary>
        Public Sub New(ByVal bookId As Integer)
            dataObject = CLS_Conf_TransfVirtual.getObjectFromBookId(bookId)
            transferProperties()
        End Sub


        ''' <summary>
        ''' Copies twenty values, one for each field of this class except dataObject. A field added
        ''' to the class needs a line here, or it keeps its initializer until a setter is called.
        ''' </summary>
        Private Sub transferProperties()
            Me.m_uid = dataObject.UId
            Me.m_FileName = dataObject.FileName
            Me.m_uavanceact = dataObject.UAvanceAct
            Me.m_ucve_bloq = dataObject.UCve_bloq
            Me.m_udatabase = dataObject.UDatabase
            Me.m_ukeycol = dataObject.UKeyCol
            Me.m_upassword = dataObject.UPassword
            Me.m_useFile = dataObject.UseFile
            Me.m_uservidor = dataObject.UServidor
            Me.m_ustoredprocedure = dataObject.UStoredProcedure
            Me.m_utabequiv = dataObject.UTabEquiv
            Me.m_utable = dataObject.UTable
            Me.m_utableschema = dataObject.UTableSchema
            Me.m_uusuario = dataObject.UUsuario
            Me.m_WorkSheet = dataObject.WorkSheet
            ' Assigning an array stores a reference rather than copying its elements, so element
            ' changes made through KeyColNames are visible to any other holder of that same array.
            Me.KeyColNames_ = dataObject.KeyColNames
            Me.m_Protocolo = dataObject.Protocolo
            Me.m_Puerto = dataObject.Puerto
            Me.m_Service_Name = dataObject.Service_Name
            Me.m_ProveedorBD = dataObject.ProveedorBD
        End Sub

    End Class

#End Region

End Namespace
