' Shows and edits the text note of one document in a header table, then saves it back through the
' notes business object. The constructor takes the table name and document id. The Load handler
' reads any existing note into NoteMemoEdit. SaveNote copies the trimmed editor text into the note
' object and returns the result of its Save.
Namespace eBook.Forms
Partial Public Class xEBN180021

    ''' <summary>
    ''' Set by the Load handler only when a table name and a positive id are present; otherwise
    ''' SaveNote creates it.
    ''' </summary>
    Dim m_objNote As CoreFoundation.eBook.BusinessLayer.CLS_Notes

    Dim m_bookEncTable As String
    Public Property BookHDRTable() As String
        Get
            Return m_bookEncTable
        End Get
        Set(ByVal value As String)
            m_bookEncTable = value
        End Set
    End Property

    Dim m_num_doc As Integer
    Public Property Num_Doc() As Integer
        Get
            Return m_num_doc
        End Get
        Set(ByVal value As Integer)
            m_num_doc = value
        End Set
    End Property

    Public Sub New(ByVal BookTableName As String, ByVal DocumentId As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        m_bookEncTable = BookTableName
        m_num_doc = DocumentId

    End Sub

    ''' <summary>
    ''' The body runs only on the first load, guarded by bStart, and only while bEnableEvents is
    ''' set. Events stay disabled during loading and are restored in Finally, even after an error.
    ''' </summary>
    Private Sub EN180020_Load(sender As Object, e As EventArgs) Handles Me.Load

        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    If Not m_bookEncTable Is Nothing AndAlso m_bookEncTable.Trim <> String.Empty Then

                        ' With an id of zero or less, no note object is created and the editor
                        ' stays empty.
                        If m_num_doc > 0 Then

                            m_objNote = New CoreFoundation.eBook.BusinessLayer.CLS_Notes(m_bookEncTable, m_num_doc)
                            Me.NoteMemoEdit.Text = m_objNote.Note

                        End If

                    Else

                        MessageBox.Show("No recibí el parámetro de tabla de encabezado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()

                    End If


                Catch ex As Exception

                    MessageBox.Show("Error en la función EN180020_Load(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If

    End Sub

    Public Function SaveNote() As Integer

        Try

            ' Builds a new note object when none was loaded or when it lacks a table name or a
            ' positive id, for example after a load with id 0.
            If m_objNote Is Nothing OrElse m_objNote.TableName Is Nothing OrElse m_objNote.TableName = "" OrElse Not m_objNote.Num_Doc > 0 Then

                m_objNote = New CoreFoundation.eBook.BusinessLayer.CLS_Notes
                m_objNote.TableName = m_bookEncTable
                m_objNote.Num_Doc = m_num_doc

            End If

            m_objNote.Note = Me.NoteMemoEdit.Text.Trim

            Return m_objNote.Save()

        Catch ex As Exception

            MessageBox.Show("Error en la función EN180020.SaveNote(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After the message is shown, -1 tells the caller that saving failed.
            Return -1

        End Try
    End Function

End Class
End Namespace
