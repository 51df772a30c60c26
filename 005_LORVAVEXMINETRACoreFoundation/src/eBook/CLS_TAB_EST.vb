' Loads, saves and uses one row of dbTAB_EST, a help definition that names a source table (TABNOM)
' and up to four of its columns (CAMPO1–CAMPO4) with their display headers. The id constructor
' fills the fields through GetTab_Est, and insert, update and deleteLogic write them back.
' showSimpleHelp builds a SELECT over the named table from those fields and passes the rows to
' ayudaF4x_. ExisteenAyuda checks whether a value occurs in the first column. Every query uses
' CONN_STRING_BOOK from the global CONFIG, and every public method catches its own exceptions and
' shows them in a message box, so callers get 0, Nothing or False instead of an exception.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Namespace eBook
Public Class CLS_TAB_EST
  Private _tab_id As Int32 = 0
  Private _clave As String = ""
  Private _descrip As String = ""
  Private _tabnom As String = ""
  Private _campo1 As String = ""
  Private _campo2 As String = ""
  Private _campo3 As String = ""
  Private _campo4 As String = ""
  Private _header1 As String = ""
  Private _header2 As String = ""
  Private _header3 As String = ""
  Private _header4 As String = ""
  ''' <summary>
  ''' Defaults to active. insert always writes 'A' and GetTab_Est never reads ESTATUS, so this field
  ''' is not persisted or loaded.
  ''' </summary>
  Private _status As String = "A"
  ''' <summary>
  ''' This is the only field that update writes to the database.
  ''' </summary>
  Private _blqmulti As Int32 = 0
  '-----------------------------------------------------------------------------------------------------------------------
  Sub New()
  End Sub
  '-----------------------------------------------------------------------------------------------------------------------
  Sub New(ByVal Tab_id As Int32)
    ' The id is kept even when the lookup fails, so the object then holds this id with every other
    ' field at its default.
    _tab_id = Tab_id
    ' GetTab_Est also returns False for ids of 0 or less and after an error. In the error case the
    ' user sees its error box and then this one.
    If Not GetTab_Est() Then
      MessageBox.Show("No es posible encontrar el registro requerido", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub
  '-----------------------------------------------------------------------------------------------------------------------
#Region " Properties "
  Public Property TAB_ID() As Int32
    Get
      Return _tab_id
    End Get
    Set(ByVal Value As Int32)
      _tab_id = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property [CLAVE]() As String
    Get
      Return _clave
    End Get
    Set(ByVal Value As String)
      _clave = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property [DESCRIP]() As String
    Get
      Return _descrip
    End Get
    Set(ByVal Value As String)
      _descrip = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property TABNOM() As String
    Get
      Return _tabnom
    End Get
    Set(ByVal Value As String)
      _tabnom = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property CAMPO1() As String
    Get
      Return _campo1
    End Get
    Set(ByVal Value As String)
      _campo1 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property CAMPO2() As String
    Get
      Return _campo2
    End Get
    Set(ByVal Value As String)
      _campo2 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property CAMPO3() As String
    Get
      Return _campo3
    End Get
    Set(ByVal Value As String)
      _campo3 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property CAMPO4() As String
    Get
      Return _campo4
    End Get
    Set(ByVal Value As String)
      _campo4 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property HEADER1() As String
    Get
      Return _header1
    End Get
    Set(ByVal Value As String)
      _header1 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property HEADER2() As String
    Get
      Return _header2
    End Get
    Set(ByVal Value As String)
      _header2 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property HEADER3() As String
    Get
      Return _header3
    End Get
    Set(ByVal Value As String)
      _header3 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property HEADER4() As String
    Get
      Return _header4
    End Get
    Set(ByVal Value As String)
      _header4 = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property [STATUS]() As String
    Get
      Return _status
    End Get
    Set(ByVal Value As String)
      _status = Value
    End Set
  End Property
  '-----------------------------------------------------------------------------------------------------------------------
  Public Property BLQMULTI() As Integer
    Get
      Return _blqmulti
    End Get
    Set(ByVal Value As Integer)
      _blqmulti = Value
    End Set
  End Property
#End Region
  '-----------------------------------------------------------------------------------------------------------------------
#Region " Insert Method "
  Public Function insert() As Int32
    Try
      ' If CONN_STRING_BOOK is Nothing, Trim throws here, and the error lands in the Catch below
      ' instead of the information message.
      If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then
        ' Text values become quoted literals with embedded quotes doubled, so O'Neil is written as
        ' 'O''Neil'. BLQMULTI goes in as a bare integer, and the connection columns from servidor
        ' through tipobd are filled with empty strings.
        Dim strSQL As String = "insert into dbTab_Est (clave, descrip, tabnom, campo1, campo2, campo3, campo4, header1, header2, header3, header4, estatus, blqmulti, servidor, basedatos, usuario, password, tipobd) values ('" + EscaparTexto(_clave) + "', '" + EscaparTexto(_descrip) + "', '" & EscaparTexto(TABNOM) & "', '" & EscaparTexto(CAMPO1) & "', '" & EscaparTexto(CAMPO2) & "', '" & EscaparTexto(CAMPO3) & "', '" & EscaparTexto(CAMPO4) & "', '" & EscaparTexto(HEADER1) & "', '" & EscaparTexto(HEADER2) & "', '" & EscaparTexto(HEADER3) & "', '" & EscaparTexto(HEADER4) & "', 'A', " & BLQMULTI & ", '', '', '', '', ''); select @@identity"
        Insert = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(strSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK))
      Else
        MessageBox.Show("No recibí los datos de conexión en el objeto LORVAVEX.PROCNASA.CONFIG", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    Catch ex As Exception
      MessageBox.Show("Error en la función CLS_TAB_EST.insert(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function
#End Region
  '-----------------------------------------------------------------------------------------------------------------------
#Region " Update Method "
  Public Sub update()
    Try
      ' Only BLQMULTI is saved. Changes to any other property after loading stay in memory only.
      Dim strSQL As String = "UPDATE dbTAB_EST SET BLQMULTI = " & _blqmulti & " WHERE TAB_ID = " & _tab_id
      Dim resultado As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
    Catch ex As Exception
      MessageBox.Show("Error en la función update(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region
  '-----------------------------------------------------------------------------------------------------------------------
#Region " Delete Method "
  Public Sub deleteLogic()
    Try
      ' Logical delete: the row stays, but GetAyudasTab_Est filters on ESTATUS = 'A', so it drops
      ' out of that list. GetTab_Est does not filter on status, so the id constructor still loads
      ' a deleted row.
      Dim strSQL As String = "UPDATE dbTAB_EST SET ESTATUS = 'D' WHERE TAB_ID = " & _tab_id
      Dim resultado As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
    Catch ex As Exception
      MessageBox.Show("Error en la función deleteLogic(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region
#Region "Private Functions"
  '-----------------------------------------------------------------------------------------------------------------------
  Private Function GetTab_Est() As Boolean
    Dim dt As New DataTable
    Try
      If _tab_id > 0 Then
        Dim strSQL As String = "SELECT * FROM dbTAB_EST WHERE TAB_ID = " & _tab_id
        ' The connection is closed at End Using before the rows are read. The filled DataTable is
        ' disconnected, so reading it afterwards is valid.
        Using conexion As New SqlConnection(LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
        conexion.Open()
        Dim comand As New SqlCommand
        comand.Connection = conexion
        comand.CommandType = CommandType.Text
        comand.CommandText = strSQL
        Dim adapter As New SqlDataAdapter(comand)
        adapter.Fill(dt)
        End Using
        If dt.Rows.Count > 0 Then
          Dim dr As DataRow = dt.Rows(0)
          ' CLAVE is not read here, so _clave keeps whatever value it had before the load.
          _descrip = dr("DESCRIP").ToString.Trim
          _tabnom = dr("TABNOM").ToString.Trim
          _campo1 = dr("CAMPO1").ToString.Trim
          _campo2 = dr("CAMPO2").ToString.Trim
          _campo3 = dr("CAMPO3").ToString.Trim
          _campo4 = dr("CAMPO4").ToString.Trim
          _header1 = dr("HEADER1").ToString.Trim
          _header2 = dr("HEADER2").ToString.Trim
          _header3 = dr("HEADER3").ToString.Trim
          _header4 = dr("HEADER4").ToString.Trim
          ' A NULL BLQMULTI leaves the current value, which is 0 for a newly constructed object.
          If Not IsDBNull(dr("BLQMULTI")) Then _blqmulti = CInt(dr("BLQMULTI"))
          Return True
        Else
          Return False
        End If
      End If
    Catch ex As Exception
      MessageBox.Show("Error en la función GetTab_Est(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function
  '---------------------------------------------------------------------------------------------------------------------
  Private Shared Function EscaparTexto(ByVal valor As Object) As String
    ' Concatenating with "" turns Nothing into an empty string. Doubling each single quote keeps
    ' the value inside one SQL string literal.
    Return ("" & valor).Replace("'", "''")
  End Function
  '---------------------------------------------------------------------------------------------------------------------
  Private Shared Function TextoInvariante(ByVal valor As Object) As String
    ' Dates use the yyyy-MM-ddTHH:mm:ss form, which SQL Server reads the same way under any
    ' language setting. Other values use the invariant culture, so 1234.5 is written with a period
    ' rather than a comma.
    If TypeOf valor Is Date Then Return CDate(valor).ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
    Return Convert.ToString(valor, System.Globalization.CultureInfo.InvariantCulture)
  End Function
  '---------------------------------------------------------------------------------------------------------------------
  Private Shared Function CitarIdentificador(ByVal nombre As String) As String
    ' Brackets each dot-separated part. A part already in brackets is unwrapped and its ]] is
    ' unescaped first, so dbo.[Mi Tabla] becomes [dbo].[Mi Tabla], not a double-bracketed name. A
    ' bare a]b becomes [a]]b].
    Dim partes As String() = nombre.Trim().Split("."c)
    For i As Integer = 0 To partes.Length - 1
      Dim parte As String = partes(i).Trim()
      If parte.Length >= 2 AndAlso parte.StartsWith("[") AndAlso parte.EndsWith("]") Then
        parte = parte.Substring(1, parte.Length - 2).Replace("]]", "]")
      End If
      partes(i) = "[" & parte.Replace("]", "]]") & "]"
    Next
    Return String.Join(".", partes)
  End Function
  '---------------------------------------------------------------------------------------------------------------------
  Public Function ExisteenAyuda(ByVal Value As Object) As Boolean
    Dim table As New DataTable
    Dim strSql As String
    Dim adapter As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim command As SqlCommand
    Try
      If _tab_id > 0 Then
        If _tabnom.Trim <> String.Empty AndAlso _campo1.Trim <> String.Empty Then
          'Primero averiguar el tipo de dato de la columna _CAMPO1
          Dim columna As String = CitarIdentificador(_campo1)
          Dim tabla As String = CitarIdentificador(_tabnom)
          ' WHERE 1 > 2 is never true, so Fill adds only the column schema to the table and no
          ' rows.
          strSql = "SELECT " & columna & " FROM " & tabla & " WHERE 1 > 2"
          cnn = New SqlConnection(LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
          cnn.Open()
          command = New SqlCommand
          command.Connection = cnn
          command.CommandType = CommandType.Text
          command.CommandText = strSql
          adapter = New SqlDataAdapter(command)
          adapter.Fill(table)
          If table IsNot Nothing AndAlso table.Columns.Count > 0 Then
            ' The column is looked up by the raw _campo1 text, so that text must match the name
            ' the query returns. If it does not, Columns returns Nothing and reading DataType
            ' throws into the Catch.
            If GetType(String).Equals(table.Columns(_campo1).DataType) Then
              strSql = "SELECT " & columna & " FROM " & tabla & " WHERE " & columna & " = '" & EscaparTexto(Value) & "'"
            ElseIf GetType(Date).Equals(table.Columns(_campo1).DataType) Then
              ' A value that parses as a date is formatted in the invariant ISO form. Anything
              ' else is converted to text unchanged and left for SQL Server to convert.
              strSql = "SELECT " & columna & " FROM " & tabla & " WHERE " & columna & " = '" & EscaparTexto(TextoInvariante(If(IsDate(Value), CDate(Value), Value))) & "'"
            Else
              ' Numeric input goes through CDec so its decimal separator is normalised. Under a
              ' culture with a comma separator, "12,5" becomes 12.5 and then the literal '12.5'.
              strSql = "SELECT " & columna & " FROM " & tabla & " WHERE " & columna & " = '" & EscaparTexto(TextoInvariante(If(IsNumeric(Value), CDec(Value), Value))) & "'"
            End If
            command.CommandText = strSql
            adapter = New SqlDataAdapter(command)
            ' Fill appends to the same table. Because the schema query left it with no rows,
            ' Rows.Count here reflects only this second query.
            adapter.Fill(table)
            If table.Rows.Count > 0 Then
              Return True
            Else
              Return False
            End If
          End If
        Else
          MessageBox.Show("No tengo los datos de la ayuda", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
      Else
        MessageBox.Show("Debe indicar el id de la ayuda", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      End If
    Catch ex As Exception
      MessageBox.Show("Error en la función ExisteenAyuda(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      ' Finally runs on every path, including the Return statements inside the Try, so the
      ' connection opened above is always released.
      If cnn IsNot Nothing Then cnn.Dispose()
    End Try
  End Function
  '-----------------------------------------------------------------------------------------------------------------------
#End Region
  '-----------------------------------------------------------------------------------------------------------------------

#Region "Functions"

  ''' <summary>
  ''' Delegates to the shared isHelpUsed with this object's id. It returns Nothing when the id is 0
  ''' or less or when the query fails.
  ''' </summary>
  Public Function isUsed() As DataTable
    isUsed = Nothing
    Try
      isUsed = CLS_TAB_EST.isHelpUsed(_tab_id)
    Catch ex As Exception
      MessageBox.Show("Error en la función isUsed(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' Needs DESCRIP and CAMPO1. It returns the row given back by ayudaF4x_, or Nothing when the
  ''' preconditions fail or an error occurs.
  ''' </summary>
  Public Function showSimpleHelp() As DataRow
    Dim campos As String = ""
    Dim dTable As DataTable
    Dim sqlSQL As String = ""
    Dim ayudaGeneral As DataRow = Nothing
    showSimpleHelp = Nothing
    Try
      ' Unlike insert, the connection string is not trimmed here, so a string made only of spaces
      ' gets past this check.
      If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then
        If _descrip.Trim <> String.Empty AndAlso _campo1.Trim <> String.Empty Then
          ' campos keeps the raw names and is used only for the NUM_DOC test below. camposSql
          ' holds the bracketed names that go into the query.
          campos &= _campo1 & IIf(_campo2.Trim() <> String.Empty, ", " & _campo2.Trim(), "") & _
                        IIf(_campo3.Trim() <> String.Empty, ", " & _campo3.Trim(), "") & _
                        IIf(_campo4.Trim() <> String.Empty, ", " & _campo4.Trim(), "")
          Dim camposSql As String = CitarIdentificador(_campo1) & IIf(_campo2.Trim() <> String.Empty, ", " & CitarIdentificador(_campo2), "") & _
                        IIf(_campo3.Trim() <> String.Empty, ", " & CitarIdentificador(_campo3), "") & _
                        IIf(_campo4.Trim() <> String.Empty, ", " & CitarIdentificador(_campo4), "")
          ' NUM_DOC is prepended unless some configured name contains it, compared without regard
          ' to case. A column named NUM_DOC_REF would also suppress it. The num_doc > 0 filter
          ' means the source table must have a num_doc column.
          sqlSQL = "SELECT " & IIf(Not campos.ToUpper().Contains("NUM_DOC"), "NUM_DOC,", "") & camposSql & " FROM " & CitarIdentificador(_tabnom) & " where num_doc > 0"
          dTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sqlSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
          ' The call passes as many column and header pairs as the highest configured column:
          ' three, two or one. CAMPO4 is included in the SELECT but never passed to ayudaF4x_.
          If _campo3 <> "" Then
            ayudaGeneral = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dTable, "", _descrip, _campo1, _header1, _campo2, _header2, _campo3, _header3, "", "")
          ElseIf _campo2 <> "" Then
            ayudaGeneral = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dTable, "", _descrip, _campo1, _header1, _campo2, _header2, "", "", "", "")
          ElseIf _campo1 <> "" Then
            ayudaGeneral = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dTable, "", _descrip, _campo1, _header1, "", "", "", "", "", "")
          End If
        End If
      Else
        MessageBox.Show("No recibí los parámetros de string de conexión (LORVAVEX.PROCNASA.CONFIG)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      End If
      Return ayudaGeneral
    Catch ex As Exception
      MessageBox.Show("Error en la función CLS_TAB_EST.showSimpleHelp(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' Lists the active help definitions whose DESCRIP begins with AYUDA-, so rows marked 'D' are
  ''' left out. It returns Nothing on error.
  ''' </summary>
  Public Shared Function GetAyudasTab_Est() As DataTable
    Dim dt As New DataTable
    GetAyudasTab_Est = Nothing
    Try
      Dim strSQL As String = "SELECT * FROM dbTAB_EST WHERE DESCRIP LIKE 'AYUDA-%' AND ESTATUS = 'A'"
      Using conexion As New SqlConnection(LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
      conexion.Open()
      Dim comand As New SqlCommand
      comand.Connection = conexion
      comand.CommandType = CommandType.Text
      comand.CommandText = strSQL
      Dim adapter As New SqlDataAdapter(comand)
      adapter.Fill(dt)
      End Using
      Return dt
    Catch ex As Exception
      MessageBox.Show("Error en la función GetAyudasTab_Est(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function

  ''' <summary>
  ''' Finds where a help id is referenced, first in dbDOC_GRL01 and then in dbDOC_CVE02. Both sets
  ''' of rows land in one table with columns CVE_DOC and DESCRIPCION. It returns Nothing for ids of
  ''' 0 or less.
  ''' </summary>
  Public Shared Function isHelpUsed(ByVal idAyuda As Integer) As DataTable
    Dim dt As New DataTable
    Dim strSQL As String
    isHelpUsed = Nothing
    Try
      If idAyuda > 0 Then
        Using conexion As New SqlConnection(LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK)
        conexion.Open()
        Dim comand As New SqlCommand
        comand.Connection = conexion
        comand.CommandType = CommandType.Text
        'Primero se consulta si se encuentra en la tabla de los datos generales de los documentos
        strSQL = "SELECT GRL.CVE_DOC, GRL.DATO_GEN AS DESCRIPCION FROM dbDOC_GRL01 GRL WHERE GRL.C_DATO = " + idAyuda.ToString
        comand.CommandText = strSQL
        Dim adapter As New SqlDataAdapter(comand)
        adapter.Fill(dt)
        'Y despues en el catalogo de claves
        strSQL = "SELECT CVE.CVE_DOC, CVE.CLAVE AS DESCRIPCION FROM dbDOC_CVE02 CVE WHERE C_CLAVE = " + idAyuda.ToString
        comand.CommandText = strSQL
        ' The second adapter reuses the same command and connection. Fill appends its rows to dt
        ' by matching column names, so the general-data rows come first and the key-catalogue rows
        ' follow.
        adapter = New SqlDataAdapter(comand)
        adapter.Fill(dt)
        End Using
        Return dt
      End If
    Catch ex As Exception
      MessageBox.Show("Error en la función CLS_TAB_EST.isHelpUsed(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Function
#End Region

End Class
End Namespace
