' Resolves bindings through the CLS_TAB_EST data layer. It looks up a binding id from a book, a
' field name and a field description, and it turns a binding id into a book id found by the
' binding's table name. ConnectionString reads and writes the held data-layer object.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects

Namespace eBook.BusinessLayer


Public Class CLS_BindingBAL
    Private m_BindingDAL As CLS_TAB_EST

    Public Property ConnectionString() As String
        Get
            Return m_BindingDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            m_BindingDAL.ConnectionString = value
        End Set
    End Property

    Public Sub New()
        m_BindingDAL = New CLS_TAB_EST
    End Sub

    Public Function GetBindingTableId(ByVal BookName As String, ByVal FieldName As String, ByVal FieldDescription As String) As Integer
        Return m_BindingDAL.GetBindingId(BookName, FieldName, FieldDescription)
    End Function

    ''' <summary>
    ''' Returns Nothing when BindingId is zero or negative, or when no record with a positive Id
    ''' comes back. The lookup uses a new CLS_TAB_EST, not m_BindingDAL.
    ''' </summary>
    Public Function GetBindingBookTableFromId(ByVal BindingId As Integer) As String
        GetBindingBookTableFromId = Nothing
        If BindingId > 0 Then
            Dim _tabEstDAL As New CLS_TAB_EST

            Dim _bindingInfo As EntityObjects.CLS_TabEstInfo = _tabEstDAL.GetTab_Est(BindingId)
            If Not _bindingInfo Is Nothing AndAlso _bindingInfo.Id > 0 Then
                Dim _template As New CLS_Book
                GetBindingBookTableFromId = _template.GetBookId(_bindingInfo.TableName)
            End If
        End If
    End Function

   
End Class
End Namespace
