' Wraps a note attached to a field of a book document over the data-layer CLS_NOTAS_CAMPO object.
' A note is identified by book, document number, field, section type and detail row. Loading by id
' copies the record into this object; Save copies the values back and updates or inserts depending
' on whether Id is above zero. FindBy turns a filled-in example object into a search in which only
' properties changed from their defaults become criteria. Errors are written to the console.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_FIELDNOTES

    ''' <summary>
    ''' The last data-layer object loaded or saved; it is rebuilt on every getFieldNote and Save
    ''' call.
    ''' </summary>
    Private m_objNote As CLS_NOTAS_CAMPO
    Private m_id As Integer
    Private m_bookid As Integer
    Private m_numdoc As Integer
    Private m_fieldname As String = ""
    Private m_sectiontype As String = ""
    Private m_detailrow As Integer
    Private m_note As String = ""

    Public Sub New()


    End Sub

    ''' <summary>
    ''' Loads the note with this id. If none is found, the object keeps its defaults: Id 0 and empty
    ''' strings.
    ''' </summary>
    Public Sub New(Id As Integer)

        Me.getFieldNote(Id)

    End Sub

    Public Property Id() As Integer

        Get
            Return (Me.m_id)
        End Get
        Set(ByVal value As Integer)
            Me.m_id = value
        End Set

    End Property

    Public Property BookId() As Integer

        Get
            Return (Me.m_bookid)
        End Get
        Set(ByVal value As Integer)
            Me.m_bookid = value
        End Set

    End Property
    Public Property NumDoc() As Integer

        Get
            Return (Me.m_numdoc)
        End Get
        Set(ByVal value As Integer)
            Me.m_numdoc = value
        End Set

    End Property
    Public Property FieldName() As String

        Get
            Return (Me.m_fieldname)
        End Get
        Set(ByVal value As String)
            Me.m_fieldname = value
        End Set

    End Property
    Public Property SectionType() As String

        Get
            Return (Me.m_sectiontype)
        End Get
        Set(ByVal value As String)
            Me.m_sectiontype = value
        End Set

    End Property
    Public Property DetailRow() As Integer

        Get
            Return (Me.m_detailrow)
        End Get
        Set(ByVal value As Integer)
            Me.m_detailrow = value
        End Set

    End Property
    Public Property Note() As String

        Get
            Return (Me.m_note)
        End Get
        Set(ByVal value As String)
            Me.m_note = value
        End Set

    End Property

    ''' <summary>
    ''' Only a record whose Id comes back above zero is copied; otherwise a message is written and
    ''' the fields stay as they were.
    ''' </summary>
    Private Sub getFieldNote(Id As Integer)

        Try

            m_objNote = New CLS_NOTAS_CAMPO(Id)

            If m_objNote.Id > 0 Then

                With m_objNote

                    Me.m_id = .Id
                    Me.m_bookid = .Cve_Bloq
                    Me.m_numdoc = .Num_Doc
                    Me.m_fieldname = .Campo
                    Me.m_sectiontype = .Tipo_Sec
                    Me.m_detailrow = .Renglon
                    Me.m_note = .Nota

                End With

            Else
                Console.Write("Cannot find the requested note.")
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_FIELDNOTES.getNoteField(" & ex.TargetSite.Name & "): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' An Id above zero means an existing note: it is reloaded from the data layer, overwritten
    ''' with these values and updated. Otherwise a new record is inserted. The result is whatever
    ''' Update or Insert returns, or 0 after an error.
    ''' </summary>
    Public Function Save() As Integer

        Try

            If (Me.m_id > 0) Then
                m_objNote = New CLS_NOTAS_CAMPO(Me.m_id)
            Else
                m_objNote = New CLS_NOTAS_CAMPO()
            End If

            With m_objNote

                .Campo = Me.m_fieldname
                .Cve_Bloq = Me.m_bookid
                .Nota = Me.m_note
                .Num_Doc = Me.m_numdoc
                .Renglon = Me.m_detailrow
                ' CChar keeps only the first character of SectionType, so "D" and "Detalle" store
                ' the same value.
                .Tipo_Sec = CChar(Me.m_sectiontype)

                If (Me.m_id > 0) Then
                    Return .Update()
                Else
                    Return .Insert()
                End If

            End With

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_FIELDNOTES.Save: " & ex.Message)

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Works as a query by example. A fresh object supplies the defaults, and each property of Note
    ''' that differs from them is copied into the search parameter. Default values therefore can
    ''' never be searched for: DetailRow 0 or an empty FieldName is simply not a criterion. Returns
    ''' Nothing for a Nothing argument or when the data layer returns Nothing; otherwise it returns
    ''' the notes found, possibly none.
    ''' </summary>
    Public Shared Function FindBy(Note As CLS_FIELDNOTES) As CLS_FIELDNOTES()

        Dim Lista As CLS_FIELDNOTES() = Nothing

        Try

            If Not Note Is Nothing Then

                Dim objNote As New CLS_FIELDNOTES
                Dim arrNotes As CLS_NOTAS_CAMPO()
                Dim param As New CLS_NOTAS_CAMPO

                With Note

                    'Prepara los parámetros

                    If Not .BookId = objNote.BookId Then
                        param.Cve_Bloq = .BookId
                    End If

                    If Not .DetailRow = objNote.DetailRow Then
                        param.Renglon = .DetailRow
                    End If

                    If Not .FieldName = objNote.FieldName Then
                        param.Campo = .FieldName
                    End If

                    If Not .Id = objNote.Id Then
                        param.Id = .Id
                    End If

                    If Not .Note = objNote.Note Then
                        param.Nota = .Note
                    End If

                    If Not .NumDoc = objNote.NumDoc Then
                        param.Num_Doc = .NumDoc
                    End If

                    If Not .SectionType = objNote.SectionType Then
                        param.Tipo_Sec = CChar(.SectionType)
                    End If

                    arrNotes = CLS_NOTAS_CAMPO.findBy(param)

                    If arrNotes IsNot Nothing Then

                        ' Starts as a zero-length array and grows by one for each result that is
                        ' not Nothing, so Nothing entries from the data layer are dropped.
                        Lista = New CLS_FIELDNOTES(-1) {}

                        For i As Integer = 0 To arrNotes.Length - 1

                            If arrNotes(i) IsNot Nothing Then

                                ReDim Preserve Lista(Lista.Length)
                                Lista(Lista.Length - 1) = New CLS_FIELDNOTES

                                With Lista(Lista.Length - 1)

                                    .Id = arrNotes(i).Id
                                    .BookId = arrNotes(i).Cve_Bloq
                                    .DetailRow = arrNotes(i).Renglon
                                    .FieldName = arrNotes(i).Campo
                                    .Note = arrNotes(i).Nota
                                    .NumDoc = arrNotes(i).Num_Doc
                                    .SectionType = arrNotes(i).Tipo_Sec

                                End With

                            End If

                        Next

                    End If

                    Return Lista

                End With

            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK.SimpleHelp_FindBy(" & ex.TargetSite.Name & "): " & ex.Message)

        End Try

        Return Lista

    End Function
End Class
End Namespace
