' Reads and writes rows of the dbidrelacional table through objects of this class and through
' shared helper methods. The Id constructor loads one row through GetData. FindBy builds a filter
' from the fields of a probe object, selects the matching ids and then loads each match with its
' own query through that constructor. GUARDAR_ and ACTUALIZAR_ pass block and document numbers to
' stored procedures, each on a connection opened for that call. DocumentisUsedinHelp checks
' whether any row links a header table and header/detail value as help. Every method writes its
' errors to the console and rethrows them.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
  Public Class CLS_IDRELACIONAL

#Region "Variables miembro"
    Private m_Id As Integer
    Private m_Tab_Ayuda As String
    Private m_Campo_Ayuda As String
    Private m_Enc_DetAyuda As Integer
    Private m_Tipo_Ayuda As HelpType
    Private m_Cve_Bloq As Integer
    Private m_Tab_Bloq As String
    Private m_Num_Doc As Integer
    Private m_TipoSec As String
    Private m_Enc_Det As Integer
    Private m_Campo As String
    Private m_Dato As Integer
#End Region 'Variables miembro

#Region "Constructores"
    'Constructor vacío
    Public Sub New()
      ' These empty-string defaults matter to FindBy, which calls Trim and ToUpper as methods on
      ' the default instance's Campo_Ayuda, Tab_Ayuda and Tab_Bloq. Campo and TipoSec stay
      ' Nothing, which FindBy's comparisons treat as an empty string.
      Me.m_Tab_Ayuda = ""
      Me.m_Campo_Ayuda = ""
      Me.m_Tab_Bloq = ""
    End Sub ' New()


    ' Constructor por Id. Carga el contenido de los campos de
    ' la clase, de acuerdo con el Id. proporcionado(Primary Key).
    Public Sub New(Id As Integer)
      ' If GetData finds no row, the object keeps these defaults and Id stays zero rather than
      ' taking the requested value.
      Me.m_Tab_Ayuda = ""
      Me.m_Campo_Ayuda = ""
      Me.m_Tab_Bloq = ""

      ' Carga el registro ligado a este objeto en el cgte. método.
      GetData(Id)
    End Sub ' New(Id As Integer)
#End Region 'Constructores

#Region "Propiedades"
    Public Property Id() As Integer
      Get
        Return m_Id
      End Get
      Set(ByVal value As Integer)
        m_Id = value
      End Set
    End Property
    Public Property Tab_Ayuda() As String
      Get
        Return m_Tab_Ayuda
      End Get
      Set(ByVal value As String)
        m_Tab_Ayuda = value
      End Set
    End Property
    Public Property Campo_Ayuda() As String
      Get
        Return m_Campo_Ayuda
      End Get
      Set(ByVal value As String)
        m_Campo_Ayuda = value
      End Set
    End Property
    Public Property Enc_DetAyuda() As Integer
      Get
        Return m_Enc_DetAyuda
      End Get
      Set(ByVal value As Integer)
        m_Enc_DetAyuda = value
      End Set
    End Property
    Public Property Tipo_Ayuda() As HelpType
      Get
        Return m_Tipo_Ayuda
      End Get
      Set(ByVal value As HelpType)
        m_Tipo_Ayuda = value
      End Set
    End Property
    Public Property Cve_Bloq() As Integer
      Get
        Return m_Cve_Bloq
      End Get
      Set(ByVal value As Integer)
        m_Cve_Bloq = value
      End Set
    End Property
    Public Property Tab_Bloq() As String
      Get
        Return m_Tab_Bloq
      End Get
      Set(ByVal value As String)
        m_Tab_Bloq = value
      End Set
    End Property
    Public Property Num_Doc() As Integer
      Get
        Return m_Num_Doc
      End Get
      Set(ByVal value As Integer)
        m_Num_Doc = value
      End Set
    End Property
    Public Property TipoSec() As String
      Get
        Return m_TipoSec
      End Get
      Set(ByVal value As String)
        m_TipoSec = value
      End Set
    End Property
    Public Property Enc_Det() As Integer
      Get
        Return m_Enc_Det
      End Get
      Set(ByVal value As Integer)
        m_Enc_Det = value
      End Set
    End Property
    Public Property Campo() As String
      Get
        Return m_Campo
      End Get
      Set(ByVal value As String)
        m_Campo = value
      End Set
    End Property
    Public Property Dato() As Integer
      Get
        Return m_Dato
      End Get
      Set(ByVal value As Integer)
        m_Dato = value
      End Set
    End Property
#End Region 'Propiedades

    ''' <summary>
    ''' Formats the integer Id into the query text and reads only the first row returned. Integer
    ''' columns are copied only when they are not DB null, so a null leaves the field at zero.
    ''' String columns go through ToString, which turns DBNull into an empty string, and are then
    ''' trimmed. When no row is found, no field changes.
    ''' </summary>
    Private Sub GetData(Id As Integer)
      Dim _sql As String
      Dim _dt As DataTable
      Dim _row As DataRow
      Try
        _sql = String.Format("select * from dbidrelacional where id = {0};", Id)
        _dt = SqlHelper.ExecuteDatatable(_sql, CONFIG.SystemConnectionString)
        If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
          _row = _dt.Rows(0)
          If Not IsDBNull(_row("id")) Then m_Id = CInt(_row("id"))
          m_Tab_Ayuda = _row("tab_ayuda").ToString().Trim()
          m_Campo_Ayuda = _row("campo_ayuda").ToString().Trim()
          If Not IsDBNull(_row("enc_detayuda")) Then m_Enc_DetAyuda = CInt(_row("enc_detayuda"))
          ' A trimmed, case-insensitive "M" gives Multiple. Anything else, including null, gives
          ' Unique: " m " maps to Multiple, while "U" or null maps to Unique.
          If Not IsDBNull(_row("tipo_ayuda")) AndAlso _
             _row("tipo_ayuda").ToString().Trim().ToUpper = "M" _
          Then
            m_Tipo_Ayuda = HelpType.Multiple
          Else
            m_Tipo_Ayuda = HelpType.Unique
          End If
          If Not IsDBNull(_row("cve_bloq")) Then m_Cve_Bloq = CInt(_row("cve_bloq"))
          m_Tab_Bloq = _row("tab_bloq").ToString().Trim()
          If Not IsDBNull(_row("num_doc")) Then m_Num_Doc = CInt(_row("num_doc"))
          m_TipoSec = _row("tiposec").ToString().Trim()
          If Not IsDBNull(_row("enc_det")) Then m_Enc_Det = CInt(_row("enc_det"))
          m_Campo = _row("campo").ToString().Trim()
          If Not IsDBNull(_row("dato")) Then m_Dato = CInt(_row("dato"))
        End If
      Catch ex As Exception
        Console.WriteLine("CLS_IDRELACIONAL.GetData: " & ex.Message)
        Throw ex
      End Try
    End Sub ' GetData(Id As Integer)

    Public Shared Sub GUARDAR_(CVE_BLOQ As Integer, NUM_DOC As Integer)
      Dim _cn As SqlConnection = Nothing
      Dim _cmd As SqlCommand = Nothing
      Dim timeout As Integer

      Try
        _cn = New SqlConnection(CONFIG.SystemConnectionString)
        _cn.Open()
        _cmd = New SqlCommand()
        _cmd.Connection = _cn
        timeout = _cmd.Connection.ConnectionTimeout
        ' CommandTimeout is in seconds, so the procedure may run up to 99 seconds before the
        ' command fails.
        _cmd.CommandTimeout = 99
        _cmd.CommandText = "usp_CLS_IDRELACIONAL_GUARDAR"
        _cmd.CommandType = CommandType.StoredProcedure
        _cmd.Parameters.AddWithValue("@cve_bloq", CVE_BLOQ)
        _cmd.Parameters.AddWithValue("@num_doc", NUM_DOC)
        _cmd.ExecuteNonQuery()
      Catch ex As Exception
        ' Errors are written to the console and rethrown, so callers know that the save failed.
        Console.WriteLine("CLS_IDRELACIONAL_GUARDAR : " & ex.Message)
        Throw
      Finally
        ' The Nothing checks are needed because the exception can come before either object is
        ' assigned. For example, if the SqlConnection constructor throws on a bad connection
        ' string, _cn and _cmd both stay Nothing.
        If _cn IsNot Nothing Then _cn.Close()
        If _cmd IsNot Nothing Then _cmd.Dispose()
        If _cn IsNot Nothing Then _cn.Dispose()
      End Try
    End Sub ' GUARDAR_(...)

    Public Shared Sub ACTUALIZAR_(CVE_BLOQ As Integer, NUM_DOC As Integer, CVE_ENC As Integer)
      Dim _cn As SqlConnection = Nothing
      Dim _cmd As SqlCommand = Nothing
      Dim timeout As Integer

      Try
        _cn = New SqlConnection(CONFIG.SystemConnectionString)
        _cn.Open()
        _cmd = New SqlCommand()
        _cmd.Connection = _cn
        timeout = _cmd.Connection.ConnectionTimeout
        _cmd.CommandTimeout = 99
        _cmd.CommandText = "usp_CLS_IDRELACIONAL_ACTUALIZAR"
        _cmd.CommandType = CommandType.StoredProcedure
        _cmd.Parameters.AddWithValue("@num_bloq", CVE_BLOQ)
        _cmd.Parameters.AddWithValue("@num_doc", NUM_DOC)
        _cmd.Parameters.AddWithValue("@id_encDet", CVE_ENC)
        _cmd.ExecuteNonQuery()
      Catch ex As Exception
        ' As in GUARDAR_, failures are logged and raised to the caller.
        Console.WriteLine("CLS_IDRELACIONAL_ACTUALIZAR : " & ex.Message)
        Throw
      Finally
        If _cn IsNot Nothing Then _cn.Close()
        If _cmd IsNot Nothing Then _cmd.Dispose()
        If _cn IsNot Nothing Then _cn.Dispose()
      End Try
    End Sub ' ACTUALIZAR_(...)

    ' Regresa uno o varios IdRelacionales
    ' de acuerdo con los campos llenos de la clase que se pasa con la instrucción.
    Public Shared Function FindBy(IdRelacional As CLS_IDRELACIONAL) As List(Of CLS_IDRELACIONAL)
      Dim _where As String = ""
      Dim _relacion As List(Of CLS_IDRELACIONAL) = Nothing
      Dim _idrel As CLS_IDRELACIONAL
      Dim _dt As DataTable
      Dim _sql As String
      Try
        If IdRelacional IsNot Nothing Then
          _idrel = New CLS_IDRELACIONAL()
          ' A field becomes a condition only when it differs from a freshly built default
          ' instance, meaning empty strings, zero integers and the default Tipo_Ayuda. As a
          ' result, a probe cannot search for a zero or empty value. Campo_Ayuda, Tab_Ayuda and
          ' Tab_Bloq must not be Nothing on the probe, since Trim is called on them as methods.
          With IdRelacional
            ' The comparison ignores case and surrounding spaces, but the value written into the
            ' SQL is the original, untrimmed one with single quotes doubled. For example, O'Neil
            ' becomes campo = 'O''Neil'.
            If Trim(.Campo).ToUpper <> Trim(_idrel.Campo).ToUpper Then
              If _where.Trim = "" Then _where &= "campo = '" & .Campo.Replace("'", "''") & "'" Else _where &= " and campo = '" & .Campo.Replace("'", "''") & "'"
            End If
            If .Campo_Ayuda.Trim.ToUpper <> _idrel.Campo_Ayuda.Trim.ToUpper Then
              If _where.Trim = "" Then _where &= "campo_ayuda = '" & .Campo_Ayuda.Replace("'", "''") & "'" Else _where &= " and campo_ayuda = '" & .Campo_Ayuda.Replace("'", "''") & "'"
            End If
            If .Cve_Bloq <> _idrel.Cve_Bloq Then
              If _where.Trim = "" Then _where &= "cve_bloq = " & .Cve_Bloq Else _where &= " and cve_bloq = " & .Cve_Bloq
            End If
            If .Dato <> _idrel.Dato Then
              If _where.Trim = "" Then _where &= "dato = " & .Dato Else _where &= " and dato = " & .Dato
            End If
            If .Enc_Det <> _idrel.Enc_Det Then
              If _where.Trim = "" Then _where &= "enc_det = " & .Enc_Det Else _where &= " and enc_det = " & .Enc_Det
            End If
            If .Enc_DetAyuda <> _idrel.Enc_DetAyuda Then
              If _where.Trim = "" Then _where &= "enc_detayuda = " & .Enc_DetAyuda Else _where &= " and enc_detayuda = " & .Enc_DetAyuda
            End If
            If .Id <> _idrel.Id Then
              If _where.Trim = "" Then _where &= "id = " & .Id Else _where &= " and id = " & .Id
            End If
            If .Num_Doc <> _idrel.Num_Doc Then
              If _where.Trim = "" Then _where &= "num_doc = " & .Num_Doc Else _where &= " and num_doc = " & .Num_Doc
            End If
            If .Tab_Ayuda.Trim.ToUpper <> _idrel.Tab_Ayuda.Trim.ToUpper Then
              If _where.Trim = "" Then _where &= "tab_ayuda = '" & .Tab_Ayuda.Replace("'", "''") & "'" Else _where &= " and tab_ayuda = '" & .Tab_Ayuda.Replace("'", "''") & "'"
            End If
            If .Tab_Bloq.Trim.ToUpper <> _idrel.Tab_Bloq.Trim.ToUpper Then
              If _where.Trim = "" Then _where &= "tab_bloq = '" & .Tab_Bloq.Replace("'", "''") & "'" Else _where &= " and tab_bloq = '" & .Tab_Bloq.Replace("'", "''") & "'"
            End If
            If .Tipo_Ayuda <> _idrel.Tipo_Ayuda Then
              ' Maps the enum back to the same letters GetData reads: Multiple becomes 'M' and any
              ' other value becomes 'U'.
              If _where.Trim = "" Then _where &= "tipo_ayuda = '" & IIf(.Tipo_Ayuda = HelpType.Multiple, "M", "U") & "'" Else _where &= " and tipo_ayuda = '" & IIf(.Tipo_Ayuda = HelpType.Multiple, "M", "U") & "'"
            End If
            If .TipoSec <> _idrel.TipoSec Then
              If _where.Trim = "" Then _where &= "tiposec = '" & .TipoSec.Replace("'", "''") & "'" Else _where &= " and tiposec = '" & .TipoSec.Replace("'", "''") & "'"
            End If
            ' Conditions are joined in the order of the checks above. A probe with Cve_Bloq = 5
            ' and Num_Doc = 12 gives " where (cve_bloq = 5 and num_doc = 12) and num_doc > 0". A
            ' probe matching the defaults gives every row with num_doc > 0.
            _where = IIf(_where.Trim = "", " where num_doc > 0", " where (" & _where & ") and num_doc > 0")
            _sql = "select id from dbidrelacional " & _where
            _dt = SqlHelper.ExecuteDatatable(_sql, CONFIG.SystemConnectionString)
            ' With no matching rows the function returns Nothing, not an empty list. With N
            ' matches it runs N further queries, because each constructor call goes through
            ' GetData.
            If _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
              _relacion = New List(Of CLS_IDRELACIONAL)
              For Each _row As DataRow In _dt.Rows
                If Not IsDBNull(_row("id")) Then _relacion.Add(New CLS_IDRELACIONAL(CInt(_row("id"))))
              Next
              Return _relacion
            End If
          End With
        Else
          Throw New Exception("CLS_IDRELACIONAL.FindBy: No recibí una referencia a un objeto de tipo CLS_HEADERDETAIL_IMPORT.")
        End If
      Catch ex As Exception
        Console.WriteLine("CLS_IDRELACIONAL.FindBy: " & ex.Message)
        Throw ex
      End Try
    End Function

    ' Verifica si un documento está siendo utilizado en una ayuda.
    ' Regresa True o False.
    Public Shared Function DocumentisUsedinHelp(HeaderTablename As String, _
                                                Enc_Det As Integer _
                                               ) As Boolean
      Dim _sql As String
      Dim _val As Integer
      Try
        ' Requires a non-empty table name and a positive Enc_Det. Otherwise the exception raised
        ' here is caught below, written to the console and rethrown, so the caller never receives
        ' False for bad input.
        If HeaderTablename IsNot Nothing AndAlso HeaderTablename.Trim <> "" AndAlso Enc_Det > 0 Then
          ' The IF EXISTS batch always returns a single 1 or 0, so the CInt conversion always has
          ' a value to work with. The table name has its quotes doubled, and tab_ayuda is compared
          ' without trimming.
          _sql = "if exists(select id from dbidrelacional where" & _
                 " tab_ayuda = '" & HeaderTablename.Replace("'", "''") & "' and " & _
                 "enc_detayuda = " & Enc_Det & _
                 ") select 1; else select 0;"
          _val = CInt(SqlHelper.ExecuteScalar(_sql, CONFIG.SystemConnectionString))
          If _val = 1 Then Return True
        Else
          Throw New Exception("CLS_IDRELACIONAL.DocumentisUsedinHelp: No recibí los parámetros completos.")
        End If
      Catch ex As Exception
        Console.WriteLine("CLS_IDRELACIONAL.DocumentisUsedinHelp: " & ex.Message)
        Throw ex
      End Try

      ' Reached only when the query returned 0, meaning no row uses this header table and value as
      ' help.
      Return False
    End Function ' DocumentisUsedinHelp(...) As Boolean

  End Class ' CLS_IDRELACIONAL
End Namespace ' LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
