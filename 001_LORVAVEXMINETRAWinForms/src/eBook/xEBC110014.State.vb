Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Partial Public Class xEBC110014

#Region "State"
    ' The fields behind the form's properties (the sources had the properties without them).
    Private m_SessionId As Integer
    Private m_HeaderFields As CLS_Template_Field_Collection
    Private m_objDocumentUI As CLS_Book_Document
    Private _ReadOnly As Boolean
    Private _SavedDocumentNumber As Integer

    ''' <summary>
    ''' The utilities toolbar the Alt shortcuts click (agenda, calculator, contacts, calendar,
    ''' support, password); created at the first activation. XtraMinetraToolBar2 is the one shown.
    ''' </summary>
    Private XtraMinetraToolBar1 As XtraMinetraToolBar
#End Region

End Class
End Namespace
