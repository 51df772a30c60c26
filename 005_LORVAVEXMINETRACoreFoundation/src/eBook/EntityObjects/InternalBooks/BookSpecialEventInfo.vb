' Describes a hook that ties a book and view to one of the document events in eEventType, naming a
' delegate to run and carrying input and output parameter strings. The properties pass values
' straight through to their backing fields. FieldName supplies the column names used when these
' values are stored. The shared GetAvailableEventTypesTable builds a two-column DataTable that
' lists every event type by name.
Namespace eBook.EntityObjects.InternalBooks
Public Class BookSpecialEventInfo
    Private m_OutParameters As String
    Private m_InParameters As String
    ''' <summary>
    ''' Id, BookId, ViewId, EventTypeId and the delegate name are Protected, so derived classes can
    ''' change them without going through the properties. The two parameter strings stay Private.
    ''' </summary>
    Protected m_Id As Long
    Protected m_BookId As Integer
    Protected m_ViewId As Integer
    ''' <summary>
    ''' A new instance holds Ninguno, because that member is the enum's zero value.
    ''' </summary>
    Protected m_EventTypeId As eEventType
    Protected m_xBookDelegateName As String

    Public Enum eEventType
        Ninguno = 0
        AlCrearDocumentoNuevo = 1
        AlSeleccionarDocumentoExistente = 2
        AlIntentarGuardarDocumento = 3
        DespuesDeGuardarDocumento = 4
    End Enum

    Public Class FieldName
        Public Const BookId As String = "BookId"
        Public Const ViewId As String = "ViewId"
        Public Const EventTypeId As String = "EventTypeId"
        Public Const xBookDelegateName As String = "xBookDelegateName"
        Public Const InParameters As String = "InParameters"
        Public Const OutParameters As String = "OutParameters"
    End Class

#Region "Properties"
    Public Property OutParameters As String
        Get
            Return m_OutParameters
        End Get
        Set(value As String)
            m_OutParameters = value
        End Set
    End Property

    Public Property InParameters As String
        Get
            Return m_InParameters
        End Get
        Set(value As String)
            m_InParameters = value
        End Set
    End Property

    Public Property Id As Long
        Get
            Return m_Id
        End Get
        Set(value As Long)
            m_Id = value
        End Set
    End Property

    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    Public Property ViewId As Integer
        Get
            Return m_ViewId
        End Get
        Set(value As Integer)
            m_ViewId = value
        End Set
    End Property

    Public Property EventTypeId As eEventType
        Get
            Return m_EventTypeId
        End Get
        Set(value As eEventType)
            m_EventTypeId = value
        End Set
    End Property

    Public Property xBookDelegateName As String
        Get
            Return m_xBookDelegateName
        End Get
        Set(value As String)
            m_xBookDelegateName = value
        End Set
    End Property
#End Region

    Public Shared Function GetAvailableEventTypesTable() As DataTable
        Dim table As DataTable
        Dim values As Array
        Try
            table = New DataTable("AvailableEvents")
            table.Columns.Add("Id", GetType(Long))
            ' Id is filled by AutoIncrement, which starts at 0 and steps by 1, and GetValues
            ' returns the members sorted by value. Id equals the enum value only because the
            ' members run from 0 to 4 without gaps: Ninguno gets Id 0 and
            ' DespuesDeGuardarDocumento gets Id 4. A member added later with value 10 would still
            ' receive Id 5.
            table.Columns(0).AutoIncrement = True
            table.Columns.Add("Event", GetType(String))
            values = [Enum].GetValues(GetType(eEventType))
            For Each eventType As eEventType In values
                Dim row As DataRow = table.NewRow()
                ' Only the member name is written; the Id column fills itself when the row is
                ' added.
                row("Event") = eventType.ToString()
                table.Rows.Add(row)
            Next
            Return table
        Catch ex As Exception
            Dim message As String = String.Format("BookSpecialEventInfo.GetAvailableEventsTable: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

End Class
End Namespace
