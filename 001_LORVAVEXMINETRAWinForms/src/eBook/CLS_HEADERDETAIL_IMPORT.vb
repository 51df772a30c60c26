' Wraps a header–detail book import configuration, identified by number, with the confirmation
' dialogs a user sees before running it. The constructor builds the configuration object once from
' the ID. ExecuteBookUpdate asks whether to empty the book first and passes that choice to
' UpdateBook. Delete asks for confirmation and then removes the configuration. Both methods write
' any exception to the console and rethrow it to the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
Public Class CLS_HEADERDETAIL_IMPORT

    ''' <summary>
    ''' Built only in the constructor; changing ConfigurationId later does not rebuild it, so it
    ''' keeps the ID passed to New.
    ''' </summary>
    Private Config As CLS_HEADERDETAILBOOKIMPORT
    Private m_ConfigurationId As Integer

    Public Property ConfigurationId() As Integer
        Get
            Return m_ConfigurationId
        End Get
        Set(ByVal value As Integer)
            m_ConfigurationId = value
        End Set
    End Property


    Public Sub New(ByVal ConfigurationId As Integer)
        m_ConfigurationId = ConfigurationId

        Config = New CLS_HEADERDETAILBOOKIMPORT(m_ConfigurationId)
    End Sub

    Public Function ExecuteBookUpdate() As Integer
        Dim ImportedCount As Integer = 0
        Try
            If Not Config Is Nothing Then
                'Pregunta si borrar el contenido anterior
                Dim userAnswer As DialogResult = MessageBox.Show("¿Desea eliminar el contenido actual del book antes de hacer la importación?", _
                                                                   "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Yes passes True to UpdateBook, which clears the current book content before
                ' importing; No keeps that content. The returned count stays 0 when Config is
                ' Nothing.
                If userAnswer = Windows.Forms.DialogResult.Yes Then
                    ImportedCount = Config.UpdateBook(True)
                Else
                    ImportedCount = Config.UpdateBook(False)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_HEADERDETAIL_IMPORT.ExecuteBookUpdate: " + ex.Message)
            Throw ex
        End Try

        Return ImportedCount
    End Function

    Public Function Delete() As Integer
        Try
            If Not Config Is Nothing Then
                If MessageBox.Show("¿Desea borrar la configuración actual?", _
                                   "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Config.Delete()

                    MessageBox.Show("Configuración eliminada correctamente.", _
                                    "Información", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_HEADERDETAIL_IMPORT.Delete: " + ex.Message)
            Throw ex
        End Try

    End Function

End Class
End Namespace
