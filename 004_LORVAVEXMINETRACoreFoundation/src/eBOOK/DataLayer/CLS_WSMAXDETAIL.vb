' Stores and loads one header record of the internal book named by BookName, linking a workspace
' to a detail book, a view and a document-number column. The header and detail table names are not
' fixed: each operation looks them up in dbMaestra through the active dbconf_bloq row whose
' des_bloq equals BookName. insert reads the book's current folio under a lock, writes the header
' with it, increments the folio and returns the number used. update rewrites the header whose
' num_doc equals Id, and the workspace constructor fills the fields through getWSMaxDetailEnc.
' Every database call depends on the global CONFIG connection string and, for the user initials,
' on gUsuario; failures are only logged to the console and surface as 0, an empty string or
' Nothing.
Option Explicit On
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer

    Public Class CLS_WSMAXDETAIL

        ''' <summary>
        ''' Key used in every lookup against dbconf_bloq.des_bloq; renaming it detaches this class
        ''' from its configured tables.
        ''' </summary>
        Public Const BookName As String = "WSMaxDetail_Sist"
        ''' <summary>
        ''' Holds the header's num_doc (the folio), not its identity value; update locates the row
        ''' by it.
        ''' </summary>
        Private m_Id As Integer
        Private m_Wsid As Integer
        Private m_DetailBook As Integer
        Private m_DetailView As Integer
        Private m_NumDocColumn As String = ""

        Public Sub New()
            'vacio para crear objetos y luego asignar propiedades
        End Sub

        ''' <summary>
        ''' Loads the first header whose wsid matches; if none is found the fields keep their
        ''' defaults of 0 and "".
        ''' </summary>
        Public Sub New(ByVal WS_Id As Integer)
            'cargar el objeto
            getWSMaxDetail(WS_Id)
        End Sub
        <System.ComponentModel.Description("Indicates the id of the Detail object.")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property
        <System.ComponentModel.Description("Indicates the id of the Workspace.")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        Public Property WS_Id() As Integer
            Get
                Return m_Wsid
            End Get
            Set(ByVal Value As Integer)
                m_Wsid = Value
            End Set
        End Property
        <System.ComponentModel.Description("Indicates the id of the book to be detailed.")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DesignOnly(False)> _
        Public Property DetailBookId() As Integer
            Get
                Return m_DetailBook
            End Get
            Set(ByVal Value As Integer)
                m_DetailBook = Value
            End Set
        End Property
        <System.ComponentModel.Description("Indicates the book view id to be detailed.")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(False)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DefaultValue("Nombre")> _
        <System.ComponentModel.DesignOnly(False)> _
        Public Property DetailViewId() As Integer
            Get
                Return m_DetailView
            End Get
            Set(ByVal Value As Integer)
                m_DetailView = Value
            End Set
        End Property
        <System.ComponentModel.Description("Indicates the column name that contains the document number of the detailed book.")> _
        <System.ComponentModel.Category("Datos")> _
        <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.ReadOnly(False)> _
        <System.ComponentModel.Bindable(False)> _
        <System.ComponentModel.DefaultValue("Descripción")> _
        <System.ComponentModel.DesignOnly(False)> _
        Public Property NumDocColumn() As String
            Get
                Return m_NumDocColumn
            End Get
            Set(ByVal Value As String)
                m_NumDocColumn = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns the document number given to the new header, or 0 when CONFIG is missing, the
        ''' tables cannot be resolved, or the batch throws, because the function then ends without a
        ''' Return.
        ''' </summary>
        Public Function insert() As Integer
            '1. Crear un encabezado.
            'prepara inserciones
            Dim qrySelect As String
            Dim dt As DataTable = Nothing

            Dim tab_enc As String = ""
            Dim tab_det As String = ""
            Dim current_initials As String = ""

            Try
                'veridicar si tengo la info necesaria para actualizar la base 
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString.Trim <> String.Empty Then
                    'buscar la tabla del encabezado y detalle
                    qrySelect = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"
                    ' Only the first matching row is used; both table names must be non-blank
                    ' before anything is written, although only the header table is inserted into.
                    dt = SqlHelper.ExecuteDatatable(qrySelect, CONFIG.SystemConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        tab_enc = dt.Rows(0).Item("tab_enc").ToString.Trim
                        tab_det = dt.Rows(0).Item("tab_det").ToString.Trim
                        ' Initials are recorded only for a logged-in user with a non-blank Login;
                        ' otherwise the header's usuario column gets an empty string.
                        If Not gUsuario Is Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                            current_initials = gUsuario.Iniciales
                        End If
                        If tab_enc.Trim <> String.Empty AndAlso tab_det.Trim <> String.Empty Then
                            ' The updlock/holdlock hint keeps the dbconf_bloq row locked until
                            ' commit, so two concurrent inserts cannot read the same fol_act.
                            ' Example: with fol_act = 57 the header gets num_doc 57, fol_act
                            ' becomes 58, and 57 is returned.
                            qrySelect = "declare @num_doc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                        "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq with (updlock, holdlock) where des_bloq = '" & BookName & "' and estatus = 'A' and interno = 1; " & vbCrLf
                            'insert del encabezado 
                            qrySelect &= "insert into " & tab_enc & "(cve_bloq, num_doc, fha_alta, usuario, wsid, detailbook, detailview, numdoccolumn) values (@cve_bloq, @num_doc, getdate(), '" & Replace(current_initials, "'", "''") & "', " & m_Wsid & ", " & m_DetailBook & ", " & m_DetailView & ", '" & LORVAVEX.EVRERA.Funciones.sqlEscape(m_NumDocColumn) & "'); " & vbCrLf
                            qrySelect &= "select @cve_enc = @@identity ;" & vbCrLf
                            'incrementar el folio
                            qrySelect &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf
                            ' The assignment selects and the insert produce no result set, so this
                            ' is the value ExecuteScalar returns.
                            qrySelect &= "select @num_doc ; " & vbCrLf
                            ' The read, the insert and the folio increment run in one transaction,
                            ' so the lock from the first select is held until the folio has
                            ' advanced.
                            qrySelect = "begin tran " & vbCrLf & qrySelect & " commit tran"
                            Return SqlHelper.ExecuteScalar(qrySelect, CONFIG.SystemConnectionString)
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.insert(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the number of header rows changed, 0 meaning no header had num_doc equal to Id;
        ''' it also returns 0 on the same failure paths as insert.
        ''' </summary>
        Public Function update() As Integer
            'prepara actualizacion
            Dim qrySelect As String
            Dim dt As DataTable = Nothing

            Dim tab_enc As String = ""
            Dim tab_det As String = ""
            Dim current_initials As String = Nothing

            Try
                'veridicar si tengo la info necesaria para actualizar la base 
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString.Trim <> String.Empty Then
                    'buscar la tabla del encabezado y detalle
                    qrySelect = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"
                    dt = SqlHelper.ExecuteDatatable(qrySelect, CONFIG.SystemConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        tab_enc = dt.Rows(0).Item("tab_enc").ToString.Trim
                        tab_det = dt.Rows(0).Item("tab_det").ToString.Trim
                        If Not gUsuario Is Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                            current_initials = gUsuario.Iniciales
                        End If
                        If tab_enc.Trim <> String.Empty AndAlso tab_det.Trim <> String.Empty Then
                            '10. Actualizar el encabezado
                            qrySelect = "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                        "declare @actualizado int ; " & vbCrLf & _
                                        "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & tab_enc & " where num_doc = " & m_Id & " ; " & vbCrLf
                            ' The SET writes num_doc = m_Id, but the WHERE matches Math.Abs(m_Id).
                            ' Positive ids leave num_doc unchanged; with m_Id = -5 the row with
                            ' num_doc 5 is matched and its num_doc becomes -5.
                            qrySelect &= "update " & tab_enc & " set fha_cambio = getdate(), ultimousr = '" & Replace(current_initials, "'", "''") & "', " & _
                                         " num_doc = " & m_Id & ", " & _
                                         " wsid = " & m_Wsid & ", " & _
                                         " detailbook = " & m_DetailBook & ", " & _
                                         " detailview = " & m_DetailView & ", " & _
                                         " numdoccolumn = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(m_NumDocColumn) & "'" & _
                                         " where num_doc = " & Math.Abs(m_Id) & "; " & vbCrLf
                            ' @@rowcount must be read immediately after the update, because any
                            ' later statement resets it.
                            qrySelect &= " select @actualizado = @@rowcount ;" & vbCrLf
                            ' This is the only statement in the batch that returns a result set,
                            ' so its value is what ExecuteScalar hands back.
                            qrySelect &= "select @actualizado ; " & vbCrLf
                            qrySelect = "begin tran " & vbCrLf & qrySelect & " commit tran"
                            Return SqlHelper.ExecuteScalar(qrySelect, CONFIG.SystemConnectionString)
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.update(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

        Private Sub getWSMaxDetail(ByVal Wsid As Integer)
            Try
                Dim dt As DataTable = getWSMaxDetailEnc(Wsid)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Each non-null column is copied into its field; null columns leave the
                    ' earlier value, which is the default 0 when called from the constructor.
                    If Not IsDBNull(dt.Rows(0).Item("num_doc")) Then m_Id = dt.Rows(0).Item("num_doc")
                    If Not IsDBNull(dt.Rows(0).Item("wsid")) Then m_Wsid = dt.Rows(0).Item("wsid")
                    If Not IsDBNull(dt.Rows(0).Item("detailbook")) Then m_DetailBook = dt.Rows(0).Item("detailbook")
                    If Not IsDBNull(dt.Rows(0).Item("detailview")) Then m_DetailView = dt.Rows(0).Item("detailview")
                    ' ToString turns a null numdoccolumn into an empty string, so no null check is
                    ' needed here.
                    m_NumDocColumn = dt.Rows(0).Item("numdoccolumn").ToString.Trim
                Else
                    'no hay renglones
                    Console.WriteLine("No encontré la información de la página seleccionada seleccionado.")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.getWSMaxDetail(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Returns the cve_bloq of the active internal book row, or 0 when CONFIG is missing or the
        ''' query throws.
        ''' </summary>
        Public Shared Function getInternalBookId() As Integer
            Dim strSql As String
            Dim RecID As Integer = 0
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                    strSql = "select cve_bloq from dbconf_bloq where des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"
                    RecID = SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString)
                    Return RecID
                Else
                    Console.WriteLine("No recibí el objeto que contiene los parámetros de conexión (Config)")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.getInternalBookId(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Returns the header table name, or "" when CONFIG is missing, no row matches, or the
        ''' query throws.
        ''' </summary>
        Public Shared Function getEncTableName() As String
            Dim dt As DataTable
            Dim tab_enc As String = ""
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                    Dim qrySelect As String = "select m.tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"
                    dt = SqlHelper.ExecuteDatatable(qrySelect, CONFIG.SystemConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        tab_enc = dt.Rows(0).Item("tab_enc").ToString.Trim
                    Else
                        tab_enc = ""
                    End If
                    Return tab_enc
                Else
                    Console.WriteLine("No recibí el objeto que contiene los parámetros de conexión (CONFIG)")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
            Return tab_enc
        End Function
        ''' <summary>
        ''' Selects every header row for the workspace, and callers use only the first. An empty
        ''' table name or a missing CONFIG makes the query throw, which is caught here and returns
        ''' Nothing.
        ''' </summary>
        Public Shared Function getWSMaxDetailEnc(ByVal Ws_id As Integer) As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim tab_enc As String = getEncTableName()
                Dim strSql As String = "select * from " & tab_enc & " where wsid = " & Ws_id & " ; "
                dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.getWSMaxDetailEnc(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
            Return dt
        End Function
    End Class

End Namespace
