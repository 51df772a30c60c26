' Maps two note tables, dbNotas and dbNotas_Campo, onto objects that read and write them with SQL
' text built by concatenation and run through PROCNASA.DataAccess.SqlHelper on the system
' connection string. Each class loads itself from the database when built with a key, and
' otherwise starts empty so a caller can fill its properties and then call Insert, Update or
' Delete. Write methods log the exception to the console and return -1 on failure, while the
' loaders rethrow, so a failed lookup surfaces from the constructor. CLS_NOTAS_CAMPO.findBy uses a
' default instance as a template to decide which properties act as filters.
Namespace eBook.DataLayer
''' <summary>
''' One note for a document, identified by the pair of table name and document number. Id is only
''' filled by loading; Insert and Update never read it.
''' </summary>
Public Class CLS_NOTAS
    Private m_id As Integer
    Private m_tabname As String = ""
    Private m_num_doc As Integer
    Private m_nota As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the note for this table and document; if no row matches, the object stays at its
    ''' defaults (empty TabName, zero numbers, Nothing note), and a database error escapes from this
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal TabName As String, ByVal Num_doc As Integer)
        getNote(TabName, Num_doc)
    End Sub

    Public Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property

    Public Property TabName() As String
        Get
            Return m_tabname
        End Get
        Set(ByVal value As String)
            m_tabname = value
        End Set
    End Property

    Public Property Num_Doc() As Integer
        Get
            Return m_num_doc
        End Get
        Set(ByVal value As Integer)
            m_num_doc = value
        End Set
    End Property

    Public Property Nota() As String
        Get
            Return m_nota
        End Get
        Set(ByVal value As String)
            m_nota = value
        End Set
    End Property

    Public Function Insert() As Integer
        Try
            Dim qry As String
            qry = "insert into dbNotas (tabname, num_doc, nota)" & _
                  "values ('" & sqlEscape(m_tabname) & "', " & m_num_doc & ", '" & sqlEscape(m_nota) & _
                  "'); select @@identity as Id"
            ' ExecuteScalar yields an Object that is converted to the Integer return type on
            ' return.
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    Public Function Update() As Integer
        Try
            Dim qry As String

            qry = "update dbNotas set nota = '" & sqlEscape(m_nota) & _
                  "' where tabname = '" & sqlEscape(m_tabname) & _
                  "' and num_doc = " & m_num_doc & "; select @@rowcount as Modificados;"
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS.Update(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Reads every column of the first matching row into the fields; when several rows share the
    ''' pair, the rest are ignored. Text columns are trimmed, and ToString turns a DBNull into an
    ''' empty string.
    ''' </summary>
    Private Sub getNote(ByVal TabName As String, ByVal Num_doc As Integer)
        Try
            Dim qry As String = "select * from dbNotas where tabname = '" & sqlEscape(TabName) & "' and num_doc = " & Num_doc
            Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    m_id = dt.Rows(0)("id")
                    m_tabname = dt.Rows(0)("tabname").ToString().Trim()
                    ' num_doc is guarded against DBNull because a direct assignment of DBNull to
                    ' an Integer throws; id has no such guard.
                    If Not IsDBNull(dt.Rows(0)("num_doc")) Then m_num_doc = dt.Rows(0)("num_doc")
                    m_nota = dt.Rows(0)("nota").ToString().Trim()
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS.getTaskList(" & ex.TargetSite.Name & "): " & ex.Message)
            ' Rethrown after logging so the constructor caller sees the failure instead of
            ' receiving an object that looks like a missing note.
            Throw
        End Try
    End Sub

End Class

''' <summary>
''' One note attached to a field (campo) of a block and document, optionally tied to a row
''' (renglon), and keyed by its own Id for Update, Delete and loading.
''' </summary>
Public Class CLS_NOTAS_CAMPO
    Private m_id As Integer
    Private m_cve_bloq As Integer
    Private m_num_doc As Integer
    Private m_campo As String = ""
    ''' <summary>
    ''' Nothing for a Char is the zero character, which findBy treats as "no filter on tipo_sec".
    ''' </summary>
    Private m_tipo_sec As Char = Nothing
    Private m_renglon As Integer
    Private m_nota As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the row with this Id; with no match every field keeps its default, and database errors
    ''' propagate.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        getNotaCampo(Id)
    End Sub

    Public Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property

    Public Property Cve_Bloq() As Integer
        Get
            Return m_cve_bloq
        End Get
        Set(ByVal value As Integer)
            m_cve_bloq = value
        End Set
    End Property

    Public Property Num_Doc() As Integer
        Get
            Return m_num_doc
        End Get
        Set(ByVal value As Integer)
            m_num_doc = value
        End Set
    End Property

    Public Property Campo() As String
        Get
            Return m_campo
        End Get
        Set(ByVal value As String)
            m_campo = value
        End Set
    End Property

    Public Property Tipo_Sec() As Char
        Get
            Return m_tipo_sec
        End Get
        Set(ByVal value As Char)
            m_tipo_sec = value
        End Set
    End Property

    Public Property Renglon() As Integer
        Get
            Return m_renglon
        End Get
        Set(ByVal value As Integer)
            m_renglon = value
        End Set
    End Property

    Public Property Nota() As String
        Get
            Return m_nota
        End Get
        Set(ByVal value As String)
            m_nota = value
        End Set
    End Property

    Public Function Insert() As Integer
        Try
            Dim qry As String
            qry = "insert into dbNotas_Campo (cve_bloq, num_doc, campo, tipo_sec, renglon, nota) " & _
                  "values (" & m_cve_bloq & ", " & _
                  Num_Doc & ", '" & PROCNASA.Funciones.sqlEscape(m_campo) & _
                  "', '" & PROCNASA.Funciones.sqlEscape(CStr(m_tipo_sec)) & "', " & m_renglon & ", '" & PROCNASA.Funciones.sqlEscape(m_nota) & _
                  "'); select @@identity as Id"
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS_CAMPO.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Changes only renglon and nota of the row whose id is m_id, so Id must be set (normally by
    ''' loading) first. Returns the rows affected: 0 when the id does not exist, -1 on an exception.
    ''' </summary>
    Public Function Update() As Integer
        Try
            Dim qry As String
            qry = "update dbNotas_Campo set renglon = " & m_renglon & _
                  ", nota = '" & PROCNASA.Funciones.sqlEscape(m_nota) & _
                  "' where id = " & m_id & "; " & _
                  "select @@rowcount as Modificados;"
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS_CAMPO.Update(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    Public Function Delete() As Integer
        Try
            Dim qry As String = "delete dbNotas_Campo where id = " & m_id & "; select @@rowcount as borrados;"
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS_CAMPO.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Unlike CLS_NOTAS, every integer column here is checked for DBNull before assignment, so a
    ''' null column leaves the field at 0.
    ''' </summary>
    Private Sub getNotaCampo(ByVal Id As Integer)
        Try
            Dim qry As String = "select * from dbNotas_Campo " & _
                                "where id = " & Id
            Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    If Not IsDBNull(dt.Rows(0)("id")) Then m_id = dt.Rows(0)("id")
                    If Not IsDBNull(dt.Rows(0)("cve_bloq")) Then m_cve_bloq = dt.Rows(0)("cve_bloq")
                    If Not IsDBNull(dt.Rows(0)("num_doc")) Then m_num_doc = dt.Rows(0)("num_doc")
                    m_campo = dt.Rows(0)("campo").ToString().Trim()
                    ' The trimmed string is converted to the Char field; for a one-character value
                    ' such as "A" the field becomes "A"c.
                    m_tipo_sec = dt.Rows(0)("tipo_sec").ToString().Trim()
                    If Not IsDBNull(dt.Rows(0)("renglon")) Then m_renglon = dt.Rows(0)("renglon")
                    m_nota = dt.Rows(0)("nota").ToString().Trim()
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS_CAMPO.getNotaCampo(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Query by example: each property that differs from its default value becomes an equality
    ''' condition, joined with "and". Returns the matching notes fully loaded, or Nothing when no
    ''' row matches, when the argument is Nothing or when an exception occurs, so callers must test
    ''' for Nothing rather than an empty array.
    ''' </summary>
    Public Shared Function findBy(ByVal NotaCampo As CLS_NOTAS_CAMPO) As CLS_NOTAS_CAMPO()
        Dim condiciones As String = ""
        findBy = Nothing
        Try
            If NotaCampo IsNot Nothing Then
                ' A fresh instance supplies the defaults ("" for text, 0 for numbers, the zero
                ' Char for Tipo_Sec) that mean "do not filter on this property".
                Dim objRestriccion As New CLS_NOTAS_CAMPO
                'Campo
                If NotaCampo.Campo.Trim().ToUpper() <> objRestriccion.Campo.Trim().ToUpper() Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "campo = '" & PROCNASA.Funciones.sqlEscape(NotaCampo.Campo) & "'"
                    Else
                        condiciones &= " and campo = '" & PROCNASA.Funciones.sqlEscape(NotaCampo.Campo) & "'"
                    End If
                End If
                'cve_bloq
                If NotaCampo.Cve_Bloq <> objRestriccion.Cve_Bloq Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "cve_bloq = " & NotaCampo.Cve_Bloq
                    Else
                        condiciones &= " and cve_bloq = " & NotaCampo.Cve_Bloq
                    End If
                End If
                'id
                If NotaCampo.Id <> objRestriccion.Id Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "id = " & NotaCampo.Id
                    Else
                        condiciones &= " and id = " & NotaCampo.Id
                    End If
                End If
                'Nota
                If NotaCampo.Nota <> objRestriccion.Nota Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "nota = '" & PROCNASA.Funciones.sqlEscape(NotaCampo.Nota) & "'"
                    Else
                        condiciones &= " and nota = '" & PROCNASA.Funciones.sqlEscape(NotaCampo.Nota) & "'"
                    End If
                End If
                'num_doc
                If NotaCampo.Num_Doc <> objRestriccion.Num_Doc Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "num_doc = " & NotaCampo.Num_Doc
                    Else
                        condiciones &= " and num_doc = " & NotaCampo.Num_Doc
                    End If
                End If
                'renglon
                If NotaCampo.Renglon <> objRestriccion.Renglon Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "renglon = " & NotaCampo.Renglon
                    Else
                        condiciones &= " and renglon = " & NotaCampo.Renglon
                    End If
                End If
                'tipo_sec
                If NotaCampo.Tipo_Sec <> objRestriccion.Tipo_Sec Then
                    If condiciones.Trim() = String.Empty Then
                        condiciones &= "tipo_sec = '" & PROCNASA.Funciones.sqlEscape(CStr(NotaCampo.Tipo_Sec)) & "'"
                    Else
                        condiciones &= " and tipo_sec = '" & PROCNASA.Funciones.sqlEscape(CStr(NotaCampo.Tipo_Sec)) & "'"
                    End If
                End If
                ' When no property was set, no where clause is added and the query returns every
                ' id in the table.
                If condiciones.Trim() <> String.Empty Then
                    condiciones = " where " & condiciones
                End If
                ' Only ids are selected; each one is then loaded separately, so n matches cost n
                ' further queries.
                Dim qry As String = "select id from dbNotas_Campo " & condiciones
                Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Starts an empty array that the loop grows one slot per row.
                        ReDim findBy(-1)
                        For Each dr As DataRow In dt.Rows
                            ' Preserve keeps earlier entries while adding one element; for the
                            ' third row, Length 2 becomes 3 and the new slot is index 2.
                            ReDim Preserve findBy(findBy.Length)
                            ' A load failure here throws out of the loop into the Catch below, so
                            ' a partly filled result is discarded and Nothing is returned.
                            findBy.SetValue(New CLS_NOTAS_CAMPO(dr("id")), findBy.Length - 1)
                        Next
                        Return findBy
                    End If
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_NOTAS_CAMPO")
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_NOTAS_CAMPO.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function
End Class
End Namespace
