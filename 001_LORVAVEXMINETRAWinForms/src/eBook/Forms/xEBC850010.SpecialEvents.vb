' Runs the handlers configured for this book at fixed points in a document's life on this form.
' Each Fire method first looks up the delegate name for an event type in BookSpecialEvents, then
' fetches the matching entry. It passes the form, that name and the entry's InParameters and
' OutParameters to BookEventHandlers.ExecuteHandler. Both lookups scan the same list with the same
' test, so the name and the entry always come from one element.
#Region " Imports "

Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.xBook

#End Region

Namespace eBook.Forms


Partial Public Class xEBC850010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm


#Region " Special Events "

    ''' <summary>
    ''' Errors from the lookup or the handler are shown in a message box and not rethrown, so the
    ''' caller carries on whatever the handler does.
    ''' </summary>
    Private Sub FireDocumentSelectionChanged()
        Try
            Dim DelegateName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)
            Dim evInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            evInfo = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)
            If String.IsNullOrEmpty(DelegateName) = False Then BookEventHandlers.ExecuteHandler(Me, DelegateName, evInfo.InParameters, evInfo.OutParameters)
        Catch ex As Exception
            MessageBox.Show(String.Format("FireDocumentSelectionChanged: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the handler's Boolean result, or True when no delegate is configured for
    ''' AlIntentarGuardarDocumento, so saving goes ahead by default. It has no Try block, so an
    ''' exception thrown by the handler reaches the caller.
    ''' </summary>
    Private Function FireBeforeSavingDocument() As Boolean

        Dim DelegateName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)
        Dim evInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        evInfo = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)
        ' evInfo is only used when a name was found, and in that case GetEventHandler has matched
        ' the same entry, so its parameters belong to that delegate.
        If String.IsNullOrEmpty(DelegateName) = False Then Return BookEventHandlers.ExecuteHandler(Me, DelegateName, evInfo.InParameters, evInfo.OutParameters) Else Return True

    End Function

    ''' <summary>
    ''' Same pattern as FireDocumentSelectionChanged, keyed on AlCrearDocumentoNuevo; any handler
    ''' outcome is ignored.
    ''' </summary>
    Private Sub FireNewDocumentCreating()

        Try
            Dim DelegateName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)
            Dim evInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            evInfo = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)
            If String.IsNullOrEmpty(DelegateName) = False Then BookEventHandlers.ExecuteHandler(Me, DelegateName, evInfo.InParameters, evInfo.OutParameters)
        Catch ex As Exception
            MessageBox.Show(String.Format("FireNewDocumentCreating: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on DespuesDeGuardarDocumento; errors here surface only as a message box.
    ''' </summary>
    Private Sub FireAfterDocumentIsSaved()
        Try
            Dim DelegateName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)
            Dim evInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            evInfo = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)
            If String.IsNullOrEmpty(DelegateName) = False Then BookEventHandlers.ExecuteHandler(Me, DelegateName, evInfo.InParameters, evInfo.OutParameters)
        Catch ex As Exception
            MessageBox.Show(String.Format("FireAfterDocumentIsSaved: {0}", ex.Message))
        End Try
    End Sub

    Public Delegate Sub AfterEditFormSavedEventHandler(e As EventArgs)


    ''' <summary>
    ''' Returns the xBookDelegateName of the first entry whose EventTypeId equals EventType and
    ''' whose name is non-empty, skipping entries that are Nothing. It returns an empty string when
    ''' the list is Nothing, nothing matches or the scan throws. For example, entries
    ''' (DespuesDeGuardarDocumento, empty) then (DespuesDeGuardarDocumento, "X") give "X".
    ''' </summary>
    Private Function GetDelegateNameForEvent(ByVal EventType As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType) As String
        Dim retVal As String = ""
        Try
            Dim DelegateName As String = ""
            If Me.BookSpecialEvents Is Nothing = False Then
                For Each bsEv In BookSpecialEvents
                    If bsEv Is Nothing = False AndAlso bsEv.EventTypeId = EventType AndAlso String.IsNullOrEmpty(bsEv.xBookDelegateName) = False Then
                        DelegateName = bsEv.xBookDelegateName
                        Exit For
                    End If
                Next
            End If
            retVal = DelegateName
        Catch ex As Exception
            MessageBox.Show(String.Format("GetDelegateNameForEvent: {0}", ex.Message))
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Uses the same match rule as GetDelegateNameForEvent but returns the entry itself. With no
    ''' match it returns a new, empty BookSpecialEventInfo instead of Nothing.
    ''' </summary>
    Private Function GetEventHandler(ByVal EventType As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType) As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        Try
            Dim DelegateName As String = ""
            Dim retVal As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            If Me.BookSpecialEvents Is Nothing = False Then
                For Each bsEv In BookSpecialEvents
                    If bsEv Is Nothing = False AndAlso bsEv.EventTypeId = EventType AndAlso String.IsNullOrEmpty(bsEv.xBookDelegateName) = False Then
                        retVal = bsEv
                        Exit For
                    End If
                Next
            End If
            Return retVal
        Catch ex As Exception
            MessageBox.Show(String.Format("GetDelegateNameForEvent: {0}", ex.Message))
        End Try

        ' Reached only after an exception was caught and shown, so callers get Nothing in that
        ' case alone.
        Return Nothing
    End Function
#End Region


End Class
End Namespace
