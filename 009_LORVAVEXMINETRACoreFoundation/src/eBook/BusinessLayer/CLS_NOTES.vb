' Wraps one note, keyed by a table name and a document number, that is stored through the
' data-layer record objNote. The two-argument constructor loads an existing note into the
' properties. Save either updates that loaded record or inserts a new one built from the
' properties. Errors are written to the console, not raised.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_Notes
    Private objNote As CLS_NOTAS

    Public Sub New()

    End Sub

    Public Sub New(TableName As String, Num_Doc As Integer)
        getNote(TableName, Num_Doc)
    End Sub

    Private m_TableName As String = ""

    Property TableName() As String
        Get
            Return m_TableName
        End Get
        Set(ByVal value As String)
            m_TableName = value
        End Set
    End Property


    Private m_Num_Doc As Integer

    Property Num_Doc() As Integer
        Get
            Return m_Num_Doc
        End Get
        Set(ByVal value As Integer)
            m_Num_Doc = value
        End Set
    End Property


    Private m_Note As String = ""

    Property Note() As String
        Get
            Return m_Note
        End Get
        Set(ByVal value As String)
            m_Note = value
        End Set
    End Property

    Private Sub getNote(TableName As String, Num_Doc As Integer)
        Try
            ' A null or blank table name, or a document number of zero or less, skips the lookup
            ' and leaves the properties at "" and 0.
            If (TableName Is Nothing = False AndAlso TableName.Trim() <> String.Empty AndAlso Num_Doc > 0) Then
                objNote = New CLS_NOTAS(TableName, Num_Doc)
                ' An Id above zero is taken as a found record; otherwise objNote is still kept,
                ' but the properties keep their defaults.
                If (objNote.Id > 0) Then
                    m_TableName = objNote.TabName
                    m_Num_Doc = objNote.Num_Doc
                    m_Note = objNote.Nota
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTES.getNote(" + ex.TargetSite.Name + "): " + ex.Message)
        End Try
    End Sub

    Public Function Save() As Integer
        Dim Result As Integer
        Try
            If (m_Note Is Nothing = False) Then
                ' Only Note is copied on this path, so changing TableName or Num_Doc after a
                ' successful load does not move the note.
                If (objNote Is Nothing = False AndAlso objNote.TabName Is Nothing = False AndAlso objNote.TabName.Trim() <> String.Empty AndAlso objNote.Num_Doc > 0) Then
                    objNote.Nota = m_Note
                    Result = objNote.Update()
                ElseIf (m_TableName Is Nothing = False AndAlso m_TableName.Trim() <> String.Empty AndAlso m_Num_Doc > 0) Then
                    ' The new record stays in objNote with its keys set, so a second Save on the
                    ' same instance takes the update branch.
                    objNote = New CLS_NOTAS()
                    With (objNote)
                        .Nota = m_Note
                        .Num_Doc = m_Num_Doc
                        .TabName = m_TableName
                        Result = .Insert()
                    End With
                Else
                    Console.WriteLine("No recibí todos los parámetros para poder guardar la nota.")
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTES.Save(" + ex.TargetSite.Name + "): " + ex.Message)
        End Try
        ' Stays 0 when Note is null, the keys are missing or an exception was caught.
        Return Result
    End Function
End Class
End Namespace
