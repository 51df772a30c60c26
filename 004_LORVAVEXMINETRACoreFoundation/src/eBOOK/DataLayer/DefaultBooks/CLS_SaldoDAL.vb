' Works out which balances book to use and reads report data from SQL Server. Each constructor
' first copies the system connection string from the global config, if one is set. The id and name
' constructors then look the book up through CLS_Conf_Bloq to fill in its id, name and header
' table. The trial-balance functions call stored procedures with month and year parameters, while
' GetSaldosInvert reads rows straight from a named table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_SaldoDAL
    Public Const BookName As String = "eSaldo"
    Public Const HeaderTableName As String = "eSaldo"

    ''' <summary>
    ''' Set only by the constructors and used by the book lookup and by GetSaldosInvert; the two
    ''' report functions read the global config instead.
    ''' </summary>
    Public Property ConnectionString As String
    Public Property IdBookSaldos As Integer
    Public Property eSaldosBookName As String
    Public Property eSaldosHeaderTableName As String
    ''' <summary>
    ''' Constructor que se encarga de cargar 
    ''' </summary>
    ''' <param name="pIdBookPolizas">identificador del libro</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pIdBookPolizas As Integer)
        IdBookSaldos = pIdBookPolizas
        ' If the config is missing or its string is empty, ConnectionString stays Nothing.
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End If

        ' A zero or negative id skips the lookup, so the book name and header table stay Nothing.
        If IdBookSaldos > 0 Then
            Dim confDocBloq As New CLS_Conf_Bloq With
                    {
                    .ConnectionString = ConnectionString
                    }
            Dim SaldosBook As CLS_BookInfo = confDocBloq.GetBook(IdBookSaldos)
            eSaldosBookName = SaldosBook.Name
            eSaldosHeaderTableName = SaldosBook.HeaderTableName
        End If
    End Sub
    Public Sub New(ByVal SaldosBookName As String)
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End If

        ' A Nothing or empty name skips the lookup and leaves IdBookSaldos at 0.
        If Not String.IsNullOrEmpty(SaldosBookName) Then
            Dim confDocBloq As New CLS_Conf_Bloq With
                    {
                    .ConnectionString = ConnectionString
                    }
            ' A name containing "InfoSAT" gets the constant appended, so "InfoSAT" becomes
            ' "InfoSAT_eSaldo". That suffixed form is both looked up and stored.
            If SaldosBookName.IndexOf("InfoSAT") > -1 Then
                SaldosBookName = String.Format("{0}_{1}", SaldosBookName, BookName)
            End If
            Dim eDocumentoBloqBook As CLS_BookInfo = confDocBloq.GetBook(SaldosBookName)
            IdBookSaldos = eDocumentoBloqBook.Id
            eSaldosBookName = SaldosBookName
            eSaldosHeaderTableName = eDocumentoBloqBook.HeaderTableName

        End If

    End Sub
    ''' <summary>
    ''' Constructor por defecto que se encarga de cargar 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End If
    End Sub
#Region "Reportes de Cuentas por Cobrar"

    Public Function BalanzaDeComprobacion(ByVal Mes As Integer, ByVal Anio As Integer, ByVal Sp_BalanzaComprobacion As String) As DataTable
        Dim cantidadParametros As Integer = 0
        ' Counts the parameters the procedure declares. Single quotes are doubled so the name fits
        ' inside the SQL literal.
        Dim sql = "SELECT * FROM INFORMATION_SCHEMA.PARAMETERS WHERE SPECIFIC_NAME = '" + Replace(Sp_BalanzaComprobacion, "'", "''") + "' ORDER BY SPECIFIC_NAME, " _
                     + " ORDINAL_POSITION"
        Dim dtParams As DataTable = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
        If dtParams IsNot Nothing Then
            cantidadParametros = dtParams.Rows.Count
        End If


        Dim dt As DataTable = Nothing
        Dim hs As New Hashtable
        hs.Add("@MES", Mes)
        hs.Add("@ANIO", Anio)
        hs.Add("@CUENTACONTABLE", "")
        hs.Add("@DEPTO", 0)
        hs.Add("@NIVEL", 0)
        hs.Add("@AGRUPAR_COLECTIVAS", "")
        hs.Add("@QUITAR_CEROS", "")

        ' Only a procedure with exactly eight parameters also gets @DEPTOVIRTUAL. Any other count
        ' sends just the seven fixed ones.
        If cantidadParametros = 8 Then
            hs.Add("@DEPTOVIRTUAL", "")
        End If

        ' An empty name falls back to the default procedure. In VB, Nothing also compares equal to
        ' "".
        dt = SqlHelper.GetTableFromStoredProcedure(CStr(IIf(Sp_BalanzaComprobacion = "", "usp_RPT_CXCBALANZADECOMPROBACIÓN", $"{Sp_BalanzaComprobacion}")), hs, [GLOBAL].CONFIG.SystemConnectionString)
        Return dt
    End Function
    ''' <summary>
    ''' Closing variant, which passes only month and year to a fixed procedure.
    ''' </summary>
    Public Function BalanzaDeComprobacionCierre(ByVal Mes As Integer, ByVal Anio As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim hs As New Hashtable
        hs.Add("@MES", Mes)
        hs.Add("@ANIO", Anio)
        dt = SqlHelper.GetTableFromStoredProcedure("usp_RPT_CXCBALANZADECOMPROBACIÓNCIERRE", hs, [GLOBAL].CONFIG.SystemConnectionString)
        Return dt
    End Function

#End Region

    Function GetSaldosInvert(BookName As String, anioPoliza As Integer) As Object
        ' The BookName parameter hides the class constant here. Only rows with a positive num_doc
        ' in the given year are returned.
        Dim sql = $"Select * from {QuoteTableName(BookName)} where num_doc > 0 and CveAnioEjer ={anioPoliza}"

        Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
    End Function

    ''' <summary>
    ''' Brackets each dot-separated part and doubles any "]". For example, "dbo.eSaldo" becomes
    ''' "[dbo].[eSaldo]" and "a]b" becomes "[a]]b]".
    ''' </summary>
    Private Shared Function QuoteTableName(ByVal name As String) As String
        Dim parts As String() = name.Split("."c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = "[" & parts(i).Replace("]", "]]") & "]"
        Next
        Return String.Join(".", parts)
    End Function

End Class
End Namespace
