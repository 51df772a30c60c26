' Shared validation functions of the partial xBook class, each taking the form as a late-bound
' object plus the control being validated and returning whether the input is accepted. They read
' header values through ClientForm.objDocumentUI, query the system database through SqlHelper with
' CONFIG.SystemConnectionString, and report problems with MsgBox. The duplicate checks share one
' pattern: count saved records (NUM_DOC above zero) with the same value, and if any exist, accept
' only when that record's num_doc equals the form's own document number in txtnumdoc. Most table
' names are looked up at run time from dbmaestra joined to dbconf_bloq by block name.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports System.Drawing.Printing
Imports System.Globalization
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.xBook.Tools
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.FrameWork.DataLayer
Imports LORVAVEX.MINETRA.xBook.FrameWork.User_Messages
Imports LORVAVEX.MINETRA.CoreFoundation.FrameWork.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL


Partial Public Class xBook

    ''' <summary>
    ''' Checks that the supplier's invoice number is not already recorded on another inventory
    ''' document, but only for the document types whose ids are held in the ID_EC and ID_EDI columns
    ''' of the "INV_Config_General" configuration; any other type is accepted without a query.
    ''' </summary>
    Private Shared Function Inventarios_ValidarFacturaXProveedor(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim strQuery As String = ""
        Dim Cuantos_Max_Serie As Integer
        Dim Blnvalido As Boolean = True
        Try
            ''Recupera configuraciones del Formato
            Dim Cls As New eBook.BusinessLayer.CLS_Book With {.ConnectionString = CONFIG.SystemConnectionString}
            Dim Book As New eBook.BusinessLayer.CLS_Book_Document(Cls.GetBook("INV_Config_General"))
            Book.SetNumDocto(1)
            Dim ClaveDeProveedor As String = ClientForm.objDocumentUI.GetFieldValue("ClaveProveedor").ToString.Trim()
            Dim FACTURA As String = ClientForm.objDocumentUI.GetFieldValue("Factura").ToString.Trim()
            Dim Documento As String = ClientForm.objDocumentUI.GetFieldValue("Documento").ToString.Trim()
            ' The trimmed text is converted implicitly to Integer; non-numeric text throws and is
            ' handled by the Catch below.
            Dim TipodeDocumento As Integer = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim()

            ' A blank ID_EDI becomes 0 so the type comparison still gets an integer, e.g. "" gives
            ' 0 and "7" gives 7.
            Dim ID_EDI_Doctoif_EDI_Compras As Integer = IIf(Book.dtEnc.Rows(0).Item("ID_EDI").ToString().Trim() = "", 0, Book.dtEnc.Rows(0).Item("ID_EDI").ToString())

            If TipodeDocumento = Book.dtEnc.Rows(0).Item("ID_EC") Or TipodeDocumento = ID_EDI_Doctoif_EDI_Compras Then
                ' Only saved documents with a non-empty invoice are counted; quotes are doubled so
                ' a value such as O'Neil stays inside the SQL literal.
                strQuery = String.Format("select count (*) from INV_DocumentoGeneralENC where NUM_DOC>0 and ClaveProveedor='{0}' and Factura ='{1}' and Factura<>'';", ClaveDeProveedor.Replace("'", "''"), FACTURA.Replace("'", "''"))
                Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)
                If Cuantos_Max_Serie = 0 Then
                    Blnvalido = True
                Else
                    ' ExecuteScalar returns the first column of the first row, so if several
                    ' documents share the invoice only one num_doc takes part in the comparison.
                    strQuery = String.Format("select num_doc from INV_DocumentoGeneralENC where num_doc>0 and ClaveProveedor='{0}' and Factura ='{1}' and Factura<>'';", ClaveDeProveedor.Replace("'", "''"), FACTURA.Replace("'", "''"))
                    Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)
                    Dim Numero_de_documento As Integer
                    ' An empty document number leaves Numero_de_documento at 0, which never equals
                    ' a num_doc above zero, so a new document repeating an invoice is rejected,
                    ' while the document that owns it (txtnumdoc "15", stored num_doc 15) is
                    ' accepted.
                    If ClientForm.txtnumdoc.text.trim <> String.Empty Then
                        Numero_de_documento = Convert.ToInt32(ClientForm.txtnumdoc.text.trim())
                    End If
                    If Numero_de_documento = Cuantos_Max_Serie Then
                        Blnvalido = True
                    Else
                        MsgBox(String.Format("Error en la captura. Ya existe el número de factura: {0} para el proveedor: {1}.", FACTURA, ClaveDeProveedor), MsgBoxStyle.OkOnly)
                        Blnvalido = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are only reported; Blnvalido keeps its initial True, so the caller receives
            ' True after an exception.
            MsgBox(String.Format("Inventarios_ValidarFacturaXProveedor. Error : {0} ", ex.Message), MsgBoxStyle.OkOnly)
        End Try
        Return Blnvalido
    End Function

    ''' <summary>
    ''' Rejects an article description already used by a saved article in the table registered for
    ''' the 'eProduct' block, except when that article is the one open in the form.
    ''' </summary>
    Private Shared Function Inventarios_ValidarNombreArticulo(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim strQuery As String = ""
        Dim Cuantos_Max_Serie As Integer
        Dim Blnvalido As Boolean = True
        Dim dtTabNames As New DataTable
        Dim TabENC As String = ""
        Try


            Dim NOMBRE As String = ClientForm.objDocumentUI.GetFieldValue("Descripcion").ToString.Trim()

            ' Only the first row of the active 'eProduct' block with fol_init above zero is used;
            ' without a row, or with a blank name, TabENC stays empty.
            strQuery = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;" 'Extraemos la tabla master de la ventana de nombre de articulo
            dtTabNames = SqlHelper.ExecuteDatatable(strQuery, CONFIG.SystemConnectionString)
            If dtTabNames IsNot Nothing AndAlso dtTabNames.Rows.Count > 0 Then
                If dtTabNames.Rows(0)("TAB_ENC").ToString().Trim() <> String.Empty Then
                    TabENC = dtTabNames.Rows(0)("TAB_ENC").ToString().Trim() 'Seteamos el tabenc
                End If
            End If
            ' TabENC is placed directly as the table name, while only the description value is
            ' quote-escaped.
            strQuery = String.Format("select count (*) from {0} where NUM_DOC>0 and Descripcion='{1}' and Descripcion <> '';", TabENC, NOMBRE.Replace("'", "''"))
            Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)
            If Cuantos_Max_Serie = 0 Then
                Blnvalido = True
            Else
                strQuery = String.Format("select num_doc from {0} where num_doc>0 and Descripcion='{1}' and Descripcion <> '';", TabENC, NOMBRE.Replace("'", "''"))
                Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)
                Dim Numero_de_documento As Integer
                If ClientForm.txtnumdoc.text.trim <> String.Empty Then
                    Numero_de_documento = Convert.ToInt32(ClientForm.txtnumdoc.text.trim())
                End If
                ' Same self-match rule as the invoice check: the stored num_doc must equal the
                ' document number typed in the form.
                If Numero_de_documento = Cuantos_Max_Serie Then
                    Blnvalido = True
                Else
                    MsgBox(String.Format("Ya existe un articulo con el nombre: {0}", NOMBRE), MsgBoxStyle.OkOnly)
                    Blnvalido = False
                End If
            End If
        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidarNombreArticulo. Error : {0} ", ex.Message), MsgBoxStyle.OkOnly)
        End Try
        Return Blnvalido
    End Function

    ''' <summary>
    ''' Looks up whether the article key already exists in the 'eProduct' table; it never rejects
    ''' the key, returning True in both branches.
    ''' </summary>
    Private Shared Function Inventarios_ValidarClaveArticulo(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim strQuery As String = ""
        Dim Cuantos_Max_Serie As Integer = 0
        Dim Blnvalido As Boolean = True
        Dim dtTabNames As New DataTable
        Dim TabENC As String = ""

        Try
            Dim CLAVE As String = ClientForm.objDocumentUI.GetFieldValue("Clave").ToString.Trim()
            strQuery = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;" 'Extraemos la tabla master de la ventana de clave de la consecutiva
            dtTabNames = SqlHelper.ExecuteDatatable(strQuery, CONFIG.SystemConnectionString)
            If dtTabNames IsNot Nothing AndAlso dtTabNames.Rows.Count > 0 Then
                If dtTabNames.Rows(0)("TAB_ENC").ToString().Trim() <> String.Empty Then
                    TabENC = dtTabNames.Rows(0)("TAB_ENC").ToString().Trim() 'Seteamos el tabenc
                End If
            End If
            strQuery = String.Format("select count (*) from {0} where NUM_DOC>0 and Clave='{1}' and Clave <> '';", TabENC, CLAVE.Replace("'", "''"))
            Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)
            If Cuantos_Max_Serie = 0 Then
                Blnvalido = True
            Else
                ' When the key is already saved, the Clave header control is set read-only instead
                ' of an error being raised.
                ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("Clave", True)
                Blnvalido = True
            End If
        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidarClaveArticulo. Error : {0} ", ex.Message), MsgBoxStyle.OkOnly)
        End Try
        Return Blnvalido
    End Function


    ''' <summary>
    ''' Copies the eBook database of the project whose Id matches the IDAlmacen header value into
    ''' the BaseDatos header field.
    ''' </summary>
    Public Shared Function eFact_ValidaIDAlmacen(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim blnValido As Boolean = True
        Try
            Dim Seccion As String = ""
            Dim DatabaseConnector As String = ""
            Dim ProjectBL As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
            ' Every deserialized project is compared; if several match, the last one's database is
            ' written, and if none match BaseDatos is left unchanged.
            Dim Projects As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo) = ProjectBL.DeserializeProjects()
            For Each Project As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo In Projects
                If Project.Id.ToString = ClientForm.objDocumentUI.GetFieldValue("IDAlmacen").ToString.Trim() Then
                    DatabaseConnector = Project.EbookDatabase
                    ClientForm.objDocumentUI.WriteinHeaderField("BaseDatos", DatabaseConnector)
                End If
            Next
            blnValido = True

        Catch ex As Exception
            ' Only an exception makes this return False, and no message is shown for it.
            blnValido = False
        End Try
        Return blnValido
    End Function

    ''' <summary>
    ''' Accepts an invoice series only if no other saved record in the 'eFact_Almacen' table already
    ''' uses it.
    ''' </summary>
    Public Shared Function eFact_ValidaSerieFacturas(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean

        Dim strQuery As String = ""
        Dim Cuantos_Max_Serie As Integer
        Dim Blnvalido As Boolean = True
        Dim TabNames As DataTable
        Dim TabENC As String
        Dim Documento As String
        Dim NumDocumento As Integer

        Try


            TabENC = ""
            strQuery = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eFact_Almacen' and bloq.estatus = 'A' and bloq.fol_init > 0;" 'Extraemos la tabla master de la ventana de clave de la consecutiva
            TabNames = SqlHelper.ExecuteDatatable(strQuery, CONFIG.SystemConnectionString)
            If TabNames IsNot Nothing AndAlso TabNames.Rows.Count > 0 Then
                If TabNames.Rows(0)("TAB_ENC").ToString().Trim() <> String.Empty Then
                    TabENC = TabNames.Rows(0)("TAB_ENC").ToString().Trim() 'Seteamos el tabenc
                End If
            End If


            Documento = ClientForm.objDocumentUI.GetFieldValue("SerieFactura").ToString.Trim()

            ' Unlike the article checks, an empty value is not excluded here, so a blank
            ' SerieFactura is counted against saved blank series.
            strQuery = String.Format("select count (*) from {0} where NUM_DOC>0 and SerieFactura='{1}' ;", TabENC, Documento.Replace("'", "''"))
            Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)

            If Cuantos_Max_Serie = 0 Then
                ''no se ha creado ninguna serie de documento
                Blnvalido = True
            Else
                strQuery = String.Format("select num_doc from {0} where num_doc>0 and SerieFactura='{1}' ;", TabENC, Documento.Replace("'", "''"))
                Cuantos_Max_Serie = SqlHelper.ExecuteScalar(strQuery, CONFIG.SystemConnectionString)

                If ClientForm.txtnumdoc.text.trim <> String.Empty Then
                    NumDocumento = Convert.ToInt32(ClientForm.txtnumdoc.text.trim())
                End If


                ' NumDocumento stays 0 when txtnumdoc is empty, so a new record repeating a used
                ' series is rejected with the message below.
                If NumDocumento = Cuantos_Max_Serie Then
                    Blnvalido = True
                Else
                    MsgBox(String.Format("Error en la captura. Ya se ha configurado un almacen para ésta serie: {0} ", Documento), MsgBoxStyle.OkOnly)
                    Blnvalido = False
                End If

            End If

        Catch ex As Exception
            MsgBox(String.Format("eFact_ValidaSerieFacturas. Error : {0} ", ex.Message), MsgBoxStyle.OkOnly)
        End Try
        Return Blnvalido

    End Function

    ''' <summary>
    ''' Prices a grid line from the dbENC102/dbDET102 price list for the client type, accepting the
    ''' typed quantity only when it equals a listed Unidades value for the product.
    ''' </summary>
    Private Shared Function Promovamos_ValidaProducto(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Try

            Dim Grid As DataGridView

            ' If ClaveControl is not a DataGridView the cast throws and the line is accepted
            ' without any checks.
            Try
                Grid = DirectCast(ClaveControl, DataGridView)
            Catch
                Return True
            End Try

            ' When the product cell is empty or blank no branch returns, so the function ends with
            ' Boolean's default False.
            If Not String.IsNullOrEmpty(Grid.CurrentRow.Cells("ClaveProducto").Value) Then
                If (Grid.CurrentRow.Cells("ClaveProducto").Value.ToString.Trim = "") Then
                Else
                    Dim cveProducto As String = Grid.CurrentRow.Cells("ClaveProducto").Value
                    Dim Cantidad As String = Grid.CurrentRow.Cells("Cantidad").Value

                    Dim Tipo As String = ClientForm.objDocumentUI.GetFieldValue("TipodeCliente").ToString().Trim()
                    ' Client type and quantity are parsed and formatted with the invariant culture
                    ' so the numbers enter the SQL text with a dot decimal separator;
                    ' NumberStyles.Number also accepts thousands separators, so "1,000.5" becomes
                    ' 1000.5.
                    Dim TipoNumero As String = Decimal.Parse(Tipo, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
                    Dim CantidadValor As Decimal = Decimal.Parse(Cantidad, NumberStyles.Number, CultureInfo.InvariantCulture)
                    Dim CantidadNumero As String = CantidadValor.ToString(CultureInfo.InvariantCulture)
                    Dim Query As String = String.Format("SELECT dbENC102.Clave, dbENC102.Nombre, dbENC102.DescTpoCliente, dbDET102.CveProd, dbDET102.Descripcion, dbDET102.PrecioDist, dbDET102.PrecioPublico, dbDET102.Unidades FROM dbENC102 INNER JOIN dbDET102 ON dbENC102.CVE_ENC = dbDET102.CVE_ENC WHERE (dbENC102.TipoCliente = {0}) and (dbDET102.cveProd = '{1}') AND (dbDET102.UNIDADES = {2})", TipoNumero, cveProducto.Replace("'", "''"), CantidadNumero)
                    Dim ResultadosPromocion As DataTable = SqlHelper.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                    If Not ResultadosPromocion Is Nothing AndAlso ResultadosPromocion.Rows.Count > 0 Then

                        Dim Array As DataRow = ResultadosPromocion.Rows(0)
                        ' PrecioDist of the matching row is divided by the quantity and rounded to
                        ' 5 decimals, e.g. 100 for 7 units gives 14.28571 as the unit value.
                        Grid.CurrentRow.Cells("ValorUnitario").Value = Math.Round(Array.Item("PrecioDist") / CantidadValor, 5)
                        Return True
                    Else
                        ' Without an exact quantity match, every listed row of the product for
                        ' this client type is fetched so the user can be told which quantities
                        ' exist.
                        Query = String.Format("SELECT dbENC102.Clave, dbENC102.Nombre, dbENC102.DescTpoCliente, dbDET102.CveProd, dbDET102.Descripcion, dbDET102.PrecioDist, dbDET102.PrecioPublico, dbDET102.Unidades FROM dbENC102 INNER JOIN dbDET102 ON dbENC102.CVE_ENC = dbDET102.CVE_ENC WHERE (dbENC102.TipoCliente = {0}) and (dbDET102.cveProd = '{1}')", TipoNumero, cveProducto.Replace("'", "''"))
                        ResultadosPromocion = SqlHelper.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                        If Not ResultadosPromocion Is Nothing AndAlso ResultadosPromocion.Rows.Count > 0 Then
                            Dim seleccion As String = ""
                            For Each dr As DataRow In ResultadosPromocion.Rows
                                ' Units are joined with commas in row order, e.g. rows of 6, 12
                                ' and 24 give "6,12,24".
                                seleccion = IIf(seleccion = "", dr("unidades").ToString(), String.Format("{0},{1}", seleccion, dr("unidades").ToString()))
                            Next
                            MsgBox(String.Format("Para el producto {0} solo se permiten cantidades de {1}", cveProducto, seleccion))
                            Return False
                        Else
                            MsgBox("El articulo no se encuentra en listas de precio.")
                            Return False
                        End If

                    End If

                End If
            End If

        Catch ex As Exception
            ' Any exception, such as a null or non-numeric Cantidad or TipodeCliente, is shown
            ' here and the function then returns False by default.
            MsgBox(String.Format("Inventarios_ValidaClave. Error : {0}", ex.Message))
        End Try
    End Function

End Class
