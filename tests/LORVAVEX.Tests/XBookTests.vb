' Checks xBook's advanced functions and validations and the handlers that BookEventHandlers runs
' by name, each driven on small forms and controls. The nested classes expose only the members
' this code reads and writes: a one-row header behind objDocumentUI, a save button, a document
' number box, a book id and a dataset. XBookTests needs no database. XBookDatabaseTests first
' calls NewDatabase, which points GLOBAL.CONFIG at a fresh database, and only then fills in the
' tables a case reads. ChkNetBusinessLayerTests builds whole project databases and puts back the
' global settings and user after each test.
Imports System.Globalization
Imports System.Threading
Imports LORVAVEX.MINETRA.xBook
Imports Xunit

''' <summary>
''' xBook (007): the book event handlers that the capture screens run by name, and the special
''' functions and validations of their fields, on a book's data.
''' </summary>
Public Class XBookTests

    ''' <summary>The header row of a book, read and written the way the capture screen's document does.</summary>
    Public Class BookDocument
        ''' <summary>
        ''' The table always holds exactly one row, added by the constructor. Every read and write
        ''' goes to row 0.
        ''' </summary>
        Public ReadOnly Header As New DataTable("Header")
        ''' <summary>
        ''' Holds the names of the fields that a handler has marked read-only. The tests assert
        ''' Contains on this list.
        ''' </summary>
        Public ReadOnly ReadOnlyFields As New List(Of String)
        ''' <summary>
        ''' Starts False and only SetEditControlsAsReadonly sets it. Nothing resets it, so an open
        ''' document is proved editable by the flag still being False.
        ''' </summary>
        Public EditControlsReadOnly As Boolean

        ''' <summary>
        ''' The arguments come in name, value pairs: ("Estatus", "A", "Id", 12) gives two columns
        ''' and one row with Estatus "A" and Id 12. An odd count fails at FieldsAndValues(i + 1). No
        ''' arguments at all still yields one row with no columns.
        ''' </summary>
        Public Sub New(ParamArray FieldsAndValues() As Object)
            For i As Integer = 0 To FieldsAndValues.Length - 1 Step 2
                ' Each column is typed Object, so strings, dates, DBNull and numbers are stored as
                ' given. The assertions convert them with CDbl or CInt.
                Header.Columns.Add(CStr(FieldsAndValues(i)), GetType(Object))
            Next
            ' The columns must all exist before the row is built, which is why the pairs are
            ' walked twice.
            Dim Row As DataRow = Header.NewRow
            For i As Integer = 0 To FieldsAndValues.Length - 1 Step 2
                Row(CStr(FieldsAndValues(i))) = FieldsAndValues(i + 1)
            Next
            Header.Rows.Add(Row)
        End Sub

        ''' <summary>
        ''' Reads from the single row. A name with no column makes the DataRow indexer throw
        ''' ArgumentException.
        ''' </summary>
        Public Function GetFieldValue(ByVal FieldName As String) As Object
            Return Header.Rows(0)(FieldName)
        End Function

        ''' <summary>
        ''' Results such as Importe, Edad, Total and NoControl land here, and the assertions read
        ''' them back through GetFieldValue.
        ''' </summary>
        Public Sub WriteinHeaderField(ByVal FieldName As String, ByVal Value As Object)
            Header.Rows(0)(FieldName) = Value
        End Sub

        ''' <summary>
        ''' Add does not check for duplicates, so marking a field read-only twice lists it twice.
        ''' Remove on a name that is not in the list does nothing.
        ''' </summary>
        Public Sub ChangeHeaderControlReadOnlyProperty(ByVal FieldName As String, ByVal bReadOnly As Boolean)
            If bReadOnly Then ReadOnlyFields.Add(FieldName) Else ReadOnlyFields.Remove(FieldName)
        End Sub

        ''' <summary>
        ''' Mandatory changes are accepted and ignored; no test checks them.
        ''' </summary>
        Public Sub ChangeHeaderControlMandatoryProperty(ByVal FieldName As String, ByVal bMandatory As Boolean)
        End Sub

        Public Sub SetEditControlsAsReadonly()
            EditControlsReadOnly = True
        End Sub
    End Class

    ''' <summary>
    ''' A Form that carries the public members the xBook code reaches on a capture screen.
    ''' BookDataset stays Nothing unless a test sets it.
    ''' </summary>
    Public Class CaptureForm
        Inherits Form
        Public objDocumentUI As BookDocument
        ''' <summary>
        ''' Enabled by default. The closing handler turns it off only for the closed status.
        ''' </summary>
        Public SaveBarButtonItem As New ToolStripButton
        ''' <summary>
        ''' A non-empty number, such as "7", is how a test marks the document as already saved.
        ''' </summary>
        Public txtNumDoc As New TextBox
        Public BookId As Integer
        Public BookDataset As CaptureDataset
    End Class

    ''' <summary>The saved header rows of the document on a capture form.</summary>
    Public Class CaptureDataset
        ''' <summary>
        ''' The enrolment test points this at the same DataTable as the document's Header, so both
        ''' views share one row.
        ''' </summary>
        Public dtEnc As DataTable
    End Class

    ''' <summary>A line of a contract (a sub-book) with its document and the rows of its book.</summary>
    Public Class ContractLine
        Inherits UserControl
        Public objDocumentUI As BookDocument
        ''' <summary>
        ''' HeaderTable is empty unless a test fills it. The percentage test adds a FIJO/RENTA row
        ''' whose Importe is the base amount.
        ''' </summary>
        Public BookDataset As New LineDataset
        Public ReadOnly Field As New TextBox

        Public Sub New()
            Dim FieldPanel As New Panel
            FieldPanel.Controls.Add(Field)
            Controls.Add(FieldPanel)
        End Sub
    End Class

    Public Class LineDataset
        Public HeaderTable As New DataTable("Lines")
    End Class

    Public Class FieldControl
        ''' <summary>
        ''' Has only an Editor. The validations read Editor.Text and may rewrite it, as "2.345"
        ''' becoming "2.34".
        ''' </summary>
        Public Editor As New TextBox
    End Class

    <Fact>
    Public Sub Funcion_Avanzada_CalculatesTheContractLineAmount()
        ' Traced: Cantidad 3 × PrecioXUnidad 250.5 gives 751.5 in Importe. The amounts are
        ' strings, so they are parsed inside a CultureScope of the invariant culture.
        Dim Line As New ContractLine With {.objDocumentUI = New BookDocument("Cantidad", "3", "PrecioXUnidad", "250.5", "Unidades", "PZA", "TipoDeCargo", "FIJO", "TipoDeConcepto", "RENTA", "Importe", 0)}
        Using New CultureScope(CultureInfo.InvariantCulture)
            xBook.Funcion_Avanzada_(Nothing, Line.Field, "GSM_ContratosRentas_CalculaImporte")
        End Using
        Assert.Equal(751.5, CDbl(Line.objDocumentUI.GetFieldValue("Importe")))
        Assert.Contains("Importe", Line.objDocumentUI.ReadOnlyFields)
    End Sub

    <Fact>
    Public Sub Funcion_Avanzada_TakesAPercentageOfTheFixedRent()
        ' PrecioXUnidad is empty and Unidades is "PCTE%". The price must therefore come from the
        ' line's book data rather than from the header.
        Dim Line As New ContractLine With {.objDocumentUI = New BookDocument("Cantidad", "5", "PrecioXUnidad", "", "Unidades", "PCTE%", "TipoDeCargo", "FIJO", "TipoDeConcepto", "CUOTA", "Importe", 0)}
        With Line.BookDataset.HeaderTable
            .Columns.Add("TipoDeCargo") : .Columns.Add("TipoDeConcepto") : .Columns.Add("Importe", GetType(Double))
            ' Traced: the fixed rent of 12000 is copied into PrecioXUnidad, and 5 % of it, 600,
            ' goes into Importe.
            .Rows.Add("FIJO", "RENTA", 12000.0)
        End With
        Using New CultureScope(CultureInfo.InvariantCulture)
            xBook.Funcion_Avanzada_(Nothing, Line.Field, "GSM_ContratosRentas_CalculaImporte")
        End Using
        Assert.Equal(12000.0, CDbl(Line.objDocumentUI.GetFieldValue("PrecioXUnidad")))
        Assert.Equal(600.0, CDbl(Line.objDocumentUI.GetFieldValue("Importe")))
    End Sub

    <Fact>
    Public Sub Funcion_Avanzada_RunsTheFunctionUnderItsCatalogueName()
        ' The name the designer picks is the one Get_Funcion_Avanzada_ lists.
        Dim Catalogue = xBook.Get_Funcion_Avanzada_("").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NOMBRE"))).ToList
        ' Names must be unique in the catalogue, because a name picks exactly one function.
        Assert.Contains("Aldevia_NoFacturar", Catalogue)
        Assert.Equal(Catalogue.Distinct.Count, Catalogue.Count)
        ' Traced: Facturado "NO" turns a Total of 250 into 1 and marks Total read-only.
        Dim Capture As New CaptureForm With {.objDocumentUI = New BookDocument("Facturado", "NO", "Total", 250)}
        xBook.Funcion_Avanzada_(Capture, Nothing, "Aldevia_NoFacturar")
        Assert.Equal(1, CInt(Capture.objDocumentUI.GetFieldValue("Total")))
        Assert.Contains("Total", Capture.objDocumentUI.ReadOnlyFields)
    End Sub

    ''' <summary>The age goes up on the birthday, not at the start of its month.</summary>
    <Fact>
    Public Sub Funcion_Avanzada_CalculatesTheAgeBeforeTheBirthday()
        Using Patient As New xEBC850010
            ' Born ten years ago tomorrow gives 9. Born exactly ten years ago today gives 10, so
            ' the birthday itself is the day the age goes up.
            Patient.BookHeaderXtraUserControlPrincipal.objDocumentUI = New BookDocument("FhaNacimiento", Date.Today.AddYears(-10).AddDays(1), "Edad", 0)
            xBook.Funcion_Avanzada_(Patient, Nothing, "Clinica_CalcularEdad")
            Assert.Equal(9, CInt(Patient.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("Edad")))
            Patient.BookHeaderXtraUserControlPrincipal.objDocumentUI = New BookDocument("FhaNacimiento", Date.Today.AddYears(-10), "Edad", 0)
            xBook.Funcion_Avanzada_(Patient, Nothing, "Clinica_CalcularEdad")
            Assert.Equal(10, CInt(Patient.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("Edad")))
        End Using
    End Sub

    <Fact>
    Public Sub Validacion_Avanzada_RunsTheValidationNamedInTheCatalogue()
        Assert.Contains("Sinf_FormatoDecimal", xBook.Get_Validacion_Avanzada_("").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NOMBRE"))))
        Dim Field As New FieldControl
        ' The value has three decimals. After the call Editor.Text holds two ("2.34"), and the
        ' validation still returns True.
        Field.Editor.Text = "2.345"
        Using New CultureScope(CultureInfo.InvariantCulture)
            Assert.True(xBook.Validacion_Avanzada_(Nothing, Field, "Sinf_FormatoDecimal"))
        End Using
        Assert.Equal("2.34", Field.Editor.Text)
    End Sub

    ''' <summary>Provinces 23 and 24 give cédulas too.</summary>
    <Fact>
    Public Sub Validacion_Avanzada_AcceptsTheCedulaOfEveryProvince()
        Using Patient As New xEBC850010
            ' Each number is checked with TipoIdentificacion "05". The cédula is passed as the
            ' assertion message, so a failure names the one that was refused.
            For Each Cedula As String In {"1712345675", "2312345677", "2412345676"}
                Patient.BookHeaderXtraUserControlPrincipal.objDocumentUI = New BookDocument("cedula", Cedula, "TipoIdentificacion", "05")
                Assert.True(xBook.Validacion_Avanzada_(Patient, Nothing, "Clinica_cedula_validaSRI"), Cedula)
            Next
        End Using
    End Sub

    ''' <summary>A supplier document without an invoice has no invoice date to check.</summary>
    <Fact>
    Public Sub Validacion_Avanzada_PassesASupplierDocumentWithoutInvoice()
        ' Every field is an empty string, and that must pass rather than be treated as a missing
        ' or invalid date.
        Dim Capture As New CaptureForm With {.objDocumentUI = New BookDocument("IdProveedor", "", "NumFactura", "", "FechaFactura", "")}
        Assert.True(xBook.Validacion_Avanzada_(Capture, Nothing, "Clinica_ValidaFacturaProveedor"))
    End Sub

    ''' <summary>The numbers of these books are written with a decimal point.</summary>
    <Fact>
    Public Sub ExecuteHandler_RunsTheHandlerNamedInTheBookEvents()
        ' The handler name has spaces around it and the status "A " has a trailing space. Both
        ' must still match for the controls to be locked and the save button turned off.
        Dim Capture As New CaptureForm With {.objDocumentUI = New BookDocument("Estatus", "A ")}
        Assert.True(BookEventHandlers.ExecuteHandler(Capture, " InventariosDeshabilitaControles ", "", ""))
        Assert.True(Capture.objDocumentUI.EditControlsReadOnly)
        Assert.False(Capture.SaveBarButtonItem.Enabled)

        ' An open document (any other status) stays editable.
        Dim OpenForm As New CaptureForm With {.objDocumentUI = New BookDocument("Estatus", "P")}
        ' A lower-case name reaches the same handler; only the status "P" keeps the document
        ' editable.
        BookEventHandlers.ExecuteHandler(OpenForm, "inventariosdeshabilitacontroles", "", "")
        Assert.False(OpenForm.objDocumentUI.EditControlsReadOnly)
        Assert.True(OpenForm.SaveBarButtonItem.Enabled)
    End Sub

    <Fact>
    Public Sub ExecuteHandler_HidesTheIntegratorFieldsWhenTheConditionHolds()
        Using Integrator As New xEBC850010
            Integrator.BookHeaderXtraUserControlPrincipal.objDocumentUI = New BookDocument("ESTATUS", "Cancelado")
            Integrator.Show()
            Assert.True(Integrator.MotivoCancelacion.Visible)
            ' The parameter string holds the condition "[ESTATUS] = Cancelado" followed by the
            ' field to act on. The hide and show handlers take the same string, and showing undoes
            ' hiding.
            BookEventHandlers.ExecuteHandler(Integrator, "IntegradorOcultarCamposConCondicion", "[ESTATUS] = Cancelado [MotivoCancelacion]", "")
            Assert.False(Integrator.MotivoCancelacion.Visible)
            BookEventHandlers.ExecuteHandler(Integrator, "IntegradorMostrarCamposConCondicion", "[ESTATUS] = Cancelado [MotivoCancelacion]", "")
            Assert.True(Integrator.MotivoCancelacion.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteHandler_LetsASavedDocumentThroughTheEnrolmentFolio()
        ' The folio is taken only for a new document; a saved one keeps its own and is saved.
        Dim Capture As New CaptureForm With {.objDocumentUI = New BookDocument("Matricula", "A-17")}
        Capture.txtNumDoc.Text = "7"
        ' The input fields come in the third argument and the output field in the fourth. With a
        ' saved number in txtNumDoc this returns True without any database.
        Assert.True(BookEventHandlers.ExecuteHandler(Capture, "ActualizaFolioMatricula", "[Matricula]", "[FolioAcademico]"))
    End Sub

    <Fact>
    Public Sub ExecuteHandler_StopsAnEventWhoseEndIsNotGiven()
        Using Integrator As New xEBC850010
            ' The event has no end date or hour (FHAFIN and HRAFINAL are DBNull). It is cancelled
            ' with an empty MotivoCancelacion.
            Integrator.BookHeaderXtraUserControlPrincipal.objDocumentUI = New BookDocument("FHAEVENTO", #3/14/2026#, "HRAINICIO", #3/14/2026 9:00:00 AM#, "FHAFIN", DBNull.Value, "HRAFINAL", DBNull.Value, "ESTATUS", "Cancelado", "MotivoCancelacion", "")
            ' Result starts True, so the False asserted below can only come from the handler.
            Dim Result As Boolean = True
            Dim Messages = MessagesOf(Sub() Result = BookEventHandlers.ExecuteHandler(Integrator, "EventosNetCancelarEvento", "", ""))
            Assert.False(Result)
            Assert.StartsWith("EventosNetCancelarEvento:", Assert.Single(Messages))
            Assert.Equal("", Integrator.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("MotivoCancelacion"))
        End Using
    End Sub

    <Fact>
    Public Sub GetAvailableHandlers_ListsTheHandlersByName()
        ' Column 1 of the returned table holds the handler names.
        Dim Handlers As DataTable = BookEventHandlers.GetAvailableHandlers(0)
        Assert.NotNull(Handlers)
        Dim Names = Handlers.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(1))).ToList
        Assert.Contains("InventariosDeshabilitaControles", Names)
        Assert.Contains("IntegradorOcultarCamposConCondicion", Names)
    End Sub


End Class

''' <summary>The validations of xBook on the documents stored in the settings' eBook database.</summary>
Public Class XBookDatabaseTests
    Inherits KeepsSettingsAndUser

    ''' <summary>The shipped settings with the eBook (system) database pointed at a new, empty database.</summary>
    Private Shared Function NewDatabase(ByVal Name As String) As String
        Dim config As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
        config.Read()
        ' The database is reset under its new name before the config points at it.
        ' CONN_STRING_BOOK is then set to the same system connection string.
        ResetDatabases(config, True, Name)
        config.DbSystem = Name
        config.CONN_STRING_BOOK = config.SystemConnectionString
        ' The xBook code reads the settings through GLOBAL.CONFIG, so they are published before
        ' any SQL or xBook call in a test.
        LORVAVEX.EVRERA.[GLOBAL].CONFIG = config
        Return config.SystemConnectionString
    End Function

    <Fact>
    Public Sub Validacion_Avanzada_PassesASavedDocumentWhoseStatusIsUnchanged()
        ' Document NUM_DOC 12 is stored with status 'A'. The capture's Id 12 and Estatus "A" match
        ' it, so the validation passes.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE INV_DocumentoGeneralENC (NUM_DOC numeric(9), Estatus nvarchar(5)); " &
                                                              "INSERT INTO INV_DocumentoGeneralENC (NUM_DOC, Estatus) VALUES (12, 'A')", NewDatabase("XBookInventario"))
        Dim Capture As New XBookTests.CaptureForm With {.objDocumentUI = New XBookTests.BookDocument("Estatus", "A", "Id", 12)}
        Assert.True(xBook.Validacion_Avanzada_(Capture, Nothing, "Inventarios_ValidaEstatusDocumento"))
    End Sub

    <Fact>
    Public Sub Validacion_Avanzada_RefusesAnOrderAlreadyInvoicedOrPreInvoiced()
        Dim cs As String = NewDatabase("XBookFacturas")
        ' The eBook script creates dbCONF_BLOQ and dbMAESTRA. The inserts then register book 1
        ' with header table dbENC1 and detail table dbDET1.
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, cs, 999)
        ' Header 1 is generated (IsGenerated 1) as F-31, and its detail holds 123. Header 2 is not
        ' generated, and its detail holds 456789. The lookups below rely on exactly these rows.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('Facturas', 1, GETDATE(), 1, 3, 'A'); " &
                                                              "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1'); " &
                                                              "CREATE TABLE dbENC1 (CVE_ENC numeric(9), NUM_DOC numeric(9), NodeOrden nvarchar(30), FolioSerie nvarchar(10), FolioNumber int, IsGenerated bit, IsCancelled bit); " &
                                                              "CREATE TABLE dbDET1 (CVE_ENC numeric(9), ExtraNumericoDet10 numeric(18), ObservacionesDet10 nvarchar(10)); " &
                                                              "INSERT INTO dbENC1 VALUES (1, 1, 'A77', 'F', 31, 1, 0), (2, 2, '', '', 0, 0, 0); " &
                                                              "INSERT INTO dbDET1 VALUES (1, 123, ''), (2, 456789, '')", cs)
        ' BookId 1 selects the book registered above. NoControl is the header field that receives
        ' an order found on no document.
        Dim Capture As New XBookTests.CaptureForm With {.objDocumentUI = New XBookTests.BookDocument("NoControl", ""), .BookId = 1}
        Dim Order As New XBookTests.FieldControl
        Dim Result As Boolean

        ' A short order, already on a line of invoice F-31.
        Order.Editor.Text = "123"
        ' Each call gets its own MessagesOf, so the texts of one lookup never mix with the next.
        ' Result is set inside the lambda.
        Assert.Equal({"Este folio ya está facturado en el Folio :  F-31"}, MessagesOf(Sub() Result = xBook.Validacion_Avanzada_(Capture, Order, "Garberex_BuscaFactura")))
        Assert.False(Result)
        ' A numeric order, already on a line of the pending pre-invoice 2.
        Order.Editor.Text = "456789"
        Assert.Equal({"Este folio ya está en la pre factura :  2"}, MessagesOf(Sub() Result = xBook.Validacion_Avanzada_(Capture, Order, "Garberex_BuscaFactura")))
        Assert.False(Result)
        ' An order on no document goes to the header.
        Order.Editor.Text = "555"
        Assert.True(xBook.Validacion_Avanzada_(Capture, Order, "Garberex_BuscaFactura"))
        ' Traced: "555" is on no detail line, so it is copied into NoControl and the validation
        ' returns True.
        Assert.Equal("555", Capture.objDocumentUI.GetFieldValue("NoControl"))
    End Sub

    ''' <summary>A new enrolment whose event names two fields takes the folio of the serie in the first.</summary>
    <Fact>
    Public Sub ExecuteHandler_GivesANewEnrolmentTheFolioOfItsSerie()
        Dim cs As String = NewDatabase("XBookMatricula")
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, cs, 999)
        ' Book 1 (iMatriculaConfig) holds serie A-17 with NextFol 31. Book 2 (Alumnos) holds
        ' student document 5 with FolioAcademico 0.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('iMatriculaConfig', 1, GETDATE(), 1, 2, 'A'), ('Alumnos', 2, GETDATE(), 1, 6, 'A'); " &
                                                              "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1'), (2, 2, 'dbENC2', 'dbDET2'); " &
                                                              "CREATE TABLE dbENC1 (NUM_DOC numeric(9), Serie nvarchar(10), NextFol int); CREATE TABLE dbENC2 (NUM_DOC numeric(9), FolioAcademico int); " &
                                                              "INSERT INTO dbENC1 VALUES (1, 'A-17', 31); INSERT INTO dbENC2 VALUES (5, 0)", cs)
        Dim Document As New XBookTests.BookDocument("NUM_DOC", 5, "Matricula", "A-17", "Carrera", "ING")
        ' dtEnc shares the Header table, so the handler sees NUM_DOC 5 in both.
        Dim Capture As New XBookTests.CaptureForm With {.objDocumentUI = Document, .BookId = 2, .BookDataset = New XBookTests.CaptureDataset With {.dtEnc = Document.Header}}
        Dim Result As Boolean
        ' Traced: the folio 31 of serie A-17 is written to document 5, and NextFol moves on to 32,
        ' so the next enrolment gets 32.
        Assert.Empty(MessagesOf(Sub() Result = BookEventHandlers.ExecuteHandler(Capture, "ActualizaFolioMatricula", "[Matricula] [Carrera]", "[FolioAcademico]")))
        Assert.True(Result)
        Assert.Equal(31, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT FolioAcademico FROM dbENC2", cs)))
        Assert.Equal(32, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT NextFol FROM dbENC1", cs)))
    End Sub

    ''' <summary>
    ''' The eBook tables with the general purchase settings (COM_Config_General: requisition 5, receipt 2, order 1), the
    ''' suppliers (eSupplier, supplier 7) and the suppliers' price lists (COM_ListaPrecios), as header books.
    ''' </summary>
    Private Shared Sub NewPurchaseBooks(ByVal PriceLists As String)
        Dim cs As String = NewDatabase("XBookCompras")
        Dim config As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99 = LORVAVEX.EVRERA.[GLOBAL].CONFIG
        ' This uses the config that NewDatabase just published, so the eBook database is already
        ' set when the Pass database is added to it.
        ResetDatabases(config, True, "XBookComprasPass")
        config.DbPass = "XBookComprasPass"
        config.CONN_STRING_PASS = config.PassConnectionString
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, cs, 999)
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassCreateDatabaseScript, config.CONN_STRING_PASS, 999)
        ' Each header table starts with the shared column list from sqlEncCreateFields, followed
        ' by the book's own columns.
        Dim Fields As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlEncCreateFields
        ' The settings row gives requisition '5', receipt '2' and order '1'. The supplier document
        ' is NUM_DOC 7. PriceLists is appended after the supplier insert, so it must be empty or
        ' begin with "; ".
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(
            "INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('COM_Config_General', 1, GETDATE(), 1, 2, 'A'), ('eSupplier', 2, GETDATE(), 1, 8, 'A'), ('COM_ListaPrecios', 3, GETDATE(), 1, 2, 'A'); " &
            "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', ''), (2, 2, 'dbENC2', ''), (3, 3, 'dbENC3', ''); " &
            "CREATE TABLE dbENC1 (" & Fields & ", ID_REQ nvarchar(10), ID_RC nvarchar(10), ID_OC nvarchar(10)); " &
            "CREATE TABLE dbENC2 (" & Fields & ", RFC nvarchar(20)); " &
            "CREATE TABLE dbENC3 (" & Fields & ", ClaveArticulo nvarchar(20), ClaveProveedor nvarchar(20), PrecioArticulo float); " &
            "INSERT INTO dbENC1 (CVE_BLOQ, NUM_DOC, ID_REQ, ID_RC, ID_OC) VALUES (1, 1, '5', '2', '1'); " &
            "INSERT INTO dbENC2 (CVE_BLOQ, NUM_DOC, RFC) VALUES (2, 7, 'PRO900101AB1')" & PriceLists, cs)
    End Sub

    ''' <summary>A grid with the given columns, shown on the capture form.</summary>
    Private Shared Function ShownGrid(ByVal Capture As Form, ByVal ParamArray Columns() As String) As DataGridView
        ' The columns are unbound and each one's name is also its header text. The grid is shown
        ' on the capture so that its cells can become the current cell.
        Dim Grid As New DataGridView With {.Dock = DockStyle.Fill}
        For Each Name As String In Columns
            Grid.Columns.Add(Name, Name)
        Next
        Capture.Controls.Add(Grid)
        Capture.Show()
        Return Grid
    End Function

    ''' <summary>A requisition's line supplies no more than it asks for, and a line with nothing to supply yet passes.</summary>
    <Fact>
    Public Sub Validacion_Avanzada_SuppliesNoMoreThanTheRequisitionAsks()
        NewPurchaseBooks("")
        ' TipodeDocumento "5" matches ID_REQ, so the document is a requisition.
        Using Capture As New XBookTests.CaptureForm With {.objDocumentUI = New XBookTests.BookDocument("TipodeDocumento", "5"), .ShowInTaskbar = False}
            Dim Lines As New DataTable
            For Each Name As String In {"CantSurtir", "Cantidad", "Existencia", "CantSalidas", "CantReqAlmacen"}
                Lines.Columns.Add(Name, GetType(Double))
            Next
            ' Row 0 has CantSurtir 8, Cantidad 5 and Existencia 10, and the rest are DBNull. Row 1
            ' has no CantSurtir yet.
            Lines.Rows.Add(8, 5, 10)
            Lines.Rows.Add(DBNull.Value, 5, 10)
            Dim Grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = Lines}
            Capture.Controls.Add(Grid)
            ' The form is shown before CurrentCell is set, because the bound grid builds its rows
            ' from Lines only once it sits on a shown form.
            Capture.Show()
            Grid.CurrentCell = Grid.Rows(0).Cells("CantSurtir")
            ' Traced: 8 is more than the 5 asked for, so the check fails and the cell is cut back
            ' to 5. CantReqAlmacen is left DBNull.
            Assert.False(xBook.Validacion_Avanzada_(Capture, Grid, "Compras_ValidaCantidadASurtir"))
            Assert.Equal(5.0, CDbl(Grid.Rows(0).Cells("CantSurtir").Value))
            Assert.True(IsDBNull(Lines.Rows(0)("CantReqAlmacen")))

            Grid.CurrentCell = Grid.Rows(1).Cells("CantSurtir")
            Assert.True(xBook.Validacion_Avanzada_(Capture, Grid, "Compras_ValidaCantidadASurtir"))
        End Using
    End Sub

    ''' <summary>The supplier's folio sets the line's price from the supplier's price list on a receipt only.</summary>
    <Fact>
    Public Sub Validacion_Avanzada_TakesTheSuppliersPriceOnAReceiptOnly()
        NewPurchaseBooks("; INSERT INTO dbENC3 (CVE_BLOQ, NUM_DOC, ClaveArticulo, ClaveProveedor, PrecioArticulo) VALUES (3, 1, 'A1', 'PRO900101AB1', 42)")
        ' "1" is the order type (ID_OC) and "2" the receipt type (ID_RC). Only the receipt
        ' replaces the line's price.
        For Each Tipo As String In {"1", "2"}
            Using Capture As New XBookTests.CaptureForm With {.objDocumentUI = New XBookTests.BookDocument("TipodeDocumento", Tipo), .ShowInTaskbar = False}
                Dim Grid As DataGridView = ShownGrid(Capture, "Codigo", "FolioProveedor", "PrecioUnitario")
                ' FolioProveedor "7" is supplier document 7. Its RFC together with article A1
                ' finds price 42 in dbENC3, which replaces 50 on the receipt.
                Grid.Rows.Add("A1", "7", 50.0)
                Grid.CurrentCell = Grid.Rows(0).Cells("FolioProveedor")
                Assert.True(xBook.Validacion_Avanzada_(Capture, Grid, "Compras_ValidaFolioProv"))
                Assert.Equal(If(Tipo = "2", 42.0, 50.0), CDbl(Grid.Rows(0).Cells("PrecioUnitario").Value))
            End Using
        Next
    End Sub

    ''' <summary>The cost is the one of the product's latest billing of the type; a type never billed leaves none.</summary>
    <Fact>
    Public Sub Funcion_Avanzada_TakesTheCostOfTheLatestBillingOfTheType()
        ' Product P1 is billed as BODA twice: document 1 at cost 100 and document 2 at 120. The
        ' latest one, 120, is the expected cost.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE dbEnc35 (Num_Doc int, CodigoProducto nvarchar(20)); CREATE TABLE dbDet35 (Num_Doc int, Tipo nvarchar(20), costo float); " &
                                                              "INSERT INTO dbEnc35 VALUES (1, 'P1'), (2, 'P1'); INSERT INTO dbDet35 VALUES (1, 'BODA', 100), (2, 'BODA', 120)", NewDatabase("XBookCostos"))
        Using Capture As New XBookTests.CaptureForm With {.objDocumentUI = New XBookTests.BookDocument(), .ShowInTaskbar = False}
            Dim Grid As DataGridView = ShownGrid(Capture, "ClaveProducto", "Tipo", "ValorUnitario")
            Grid.Rows.Add("P1", "BODA", 90)
            Grid.CurrentCell = Grid.Rows(0).Cells("Tipo")
            xBook.Funcion_Avanzada_(Capture, Grid, "ZenreVik")
            Assert.Equal(120.0, CDbl(Grid.Rows(0).Cells("ValorUnitario").Value))

            ' No billing has type "XV", so ValorUnitario is left DBNull rather than keeping 120.
            Grid.Rows(0).Cells("Tipo").Value = "XV"
            xBook.Funcion_Avanzada_(Capture, Grid, "ZenreVik")
            Assert.Equal(DBNull.Value, Grid.Rows(0).Cells("ValorUnitario").Value)
        End Using
    End Sub
End Class

''' <summary>The integrator capture form, as the integrator handlers find it by its type name.</summary>
Public Class xEBC850010
    Inherits Form
    Public BookHeaderXtraUserControlPrincipal As New IntegratorHeader
    ''' <summary>
    ''' The Name is set so that Controls.Find("MotivoCancelacion") and the handlers can locate the
    ''' box. It sits in a panel inside the header control.
    ''' </summary>
    Public ReadOnly MotivoCancelacion As New TextBox With {.Name = "MotivoCancelacion"}

    Public Sub New()
        Dim FieldsPanel As New Panel
        FieldsPanel.Controls.Add(MotivoCancelacion)
        BookHeaderXtraUserControlPrincipal.Controls.Add(FieldsPanel)
        Controls.Add(BookHeaderXtraUserControlPrincipal)
        ShowInTaskbar = False
    End Sub

    Public Class IntegratorHeader
        Inherits UserControl
        ''' <summary>
        ''' The handlers read the document through this header control rather than through the form.
        ''' </summary>
        Public objDocumentUI As XBookTests.BookDocument
    End Class
End Class

''' <summary>
''' The Chk_Net business layer (011): the verification of a project's databases on the SQL Server
''' stand-in, as CHK_NET VERIFYTABLES runs it.
''' </summary>
Public Class ChkNetBusinessLayerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test and disposes it afterwards. The settings and user
    ''' captured here are therefore put back after every test.
    ''' </summary>
    Private ReadOnly m_Config As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99 = LORVAVEX.EVRERA.[GLOBAL].CONFIG
    Private ReadOnly m_User As LORVAVEX.EVRERA.Classes.CLS_USUARIO = LORVAVEX.EVRERA.[GLOBAL].gUsuario

    Public Sub Dispose() Implements IDisposable.Dispose
        LORVAVEX.EVRERA.[GLOBAL].CONFIG = m_Config
        LORVAVEX.EVRERA.[GLOBAL].gUsuario = m_User
    End Sub

    ''' <summary>A project whose three databases are on the stand-in of the shipped settings.</summary>
    Private Shared Function TestProject(ByVal Prefix As String) As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
        ' Only the server and credentials come from the shipped settings. The three database names
        ' come from Prefix, such as "XBookChk" + "eBook".
        Dim Shipped As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
        Shipped.Read()
        Return New LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {
            .Id = 1, .ClientId = 1, .ConfigurationName = Prefix, .ProjectKey = Prefix, .Exe_Version = "5.2.0.7",
            .IdSerial = 1, .LicenseObjectId = "1", .LicenseSerial = "AAAA-BBBB-CCCC-DDDD",
            .EbookServer = Shipped.Server, .EbookUser = Shipped.Username, .EbookPassword = Shipped.Password, .EbookDatabase = Prefix & "eBook",
            .PasswordServer = Shipped.Server, .PasswordUser = Shipped.Username, .PasswordPassword = Shipped.Password, .PasswordDatabase = Prefix & "Pass",
            .WelraviaServer = Shipped.Server, .WelraviaUser = Shipped.Username, .WelraviaPassword = Shipped.Password, .WelraviaDatabase = Prefix & "Welravia"}
    End Function

    Private Shared Sub DropDatabases(ByVal Project As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)
        For Each Database As String In {Project.EbookDatabase, Project.PasswordDatabase, Project.WelraviaDatabase}
            Try
                ' Every database is dropped with the eBook server credentials, which equal the
                ' other two in TestProject. A drop that fails, as for a database that does not
                ' exist, is ignored so the test starts from none.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.DropDatabase(Project.EbookServer, Project.EbookUser, Project.EbookPassword, Database)
            Catch ex As Exception
            End Try
        Next
    End Sub

    <Fact>
    Public Sub VerifyProjectDatabases_ChecksTheDatabasesOfANewProject()
        Dim Project = TestProject("XBookChk")
        DropDatabases(Project)
        Dim ProjectBAL As New LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project
        ' ImportLibrary creates the project's databases. Every progress row must report success,
        ' and a failing row's description and message become the assertion text.
        Assert.True(ProjectBAL.ImportLibrary(Project, False))
        Assert.All(ProjectBAL.ImportLibraryProgressTable.Rows.Cast(Of LORVAVEX.EVRERA.Data.GeneralTables.StepProgressTableRow),
                   Sub(r) Assert.True(r.StepResult, r.StepDescription & " " & r.StepMessage))

        Assert.True(ProjectBAL.VerifyProjectDatabases(Project))
        ' A new instance starts at step 0; each of the 14 steps advances it once.
        Assert.Equal(14, ProjectBAL.Step)
        ' The permissions of the integrator are registered in the project's Pass database.
        Assert.Equal(Project.PasswordDatabase, LORVAVEX.EVRERA.[GLOBAL].CONFIG.DbPass)
        ' Reading INTEGRADOR works only because CONFIG now points at the project's Pass database,
        ' as the assertion above checks.
        Dim Integrator = New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System().GetEntityObject("INTEGRADOR")
        Assert.NotNull(Integrator)
        Assert.True(Integrator.Id > 0)
    End Sub

    <Fact>
    Public Sub VerifyProjectDatabases_StopsAtTheStepThatFails()
        Dim Project = TestProject("XBookNone")
        DropDatabases(Project)
        Dim ProjectBAL As New LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project
        ' No ImportLibrary runs here, so the databases are missing and the verification throws at
        ' step 3 of 14.
        Dim ex = Assert.Throws(Of Exception)(Function() ProjectBAL.VerifyProjectDatabases(Project))
        Assert.Equal("No fue posible conectar con las bases de datos de este proyecto.", ex.Message)
        Assert.StartsWith("Paso 3/14:", ProjectBAL.ProgressRow.Message)
        ' The same instance takes the verification up again where it stopped, and stops there again.
        Assert.Throws(Of Exception)(Function() ProjectBAL.VerifyProjectDatabases(Project))
        Assert.StartsWith("Paso 3/14:", ProjectBAL.ProgressRow.Message)
        ' Step stays at 3 after both calls, so a second call neither skips nor repeats past the
        ' failing step.
        Assert.Equal(3, ProjectBAL.Step)
    End Sub

End Class
