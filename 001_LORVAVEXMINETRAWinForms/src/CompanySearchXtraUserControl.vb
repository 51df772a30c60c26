' A search panel for client companies: the host calls InitLookUpEdit to fill the filter lookups,
' then the search button gathers the text and lookup filters, calls Client.GetSimpleSearchTable
' and binds the result to the grid. Reference tables live in public DataTable properties, so a
' host can preload or share them, and InitLookUpEdit fetches a table only when its property is
' empty. The handlers share the bEnableEvents guard, so one handler's work does not trigger
' another. Choosing a country filters the state list, and a double click on the grid is passed out
' as ClientGridDoubleClick.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Public Class CompanySearchXtraUserControl
#Region "Atributos"
    ''' <summary>
    ''' Reentrancy guard: each guarded handler sets it to False while it runs and back to True in
    ''' its Finally, and any guarded handler that fires meanwhile returns at once.
    ''' </summary>
    Private bEnableEvents As Boolean = True
#End Region

#Region "Constructores"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Métodos"
    Private Sub CompanySearchXtraUserControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Makes Enter run the search; the control must already be on a form when it loads, since
        ' the form is reached through FindForm.
        Me.FindForm.AcceptButton = SearchSimpleButton
    End Sub
    Private Sub SearchSimpleButton_Click(sender As Object, e As EventArgs) Handles SearchSimpleButton.Click
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.SetProgramMessage("Obteniendo los datos de las empresas...")
                ' A lookup left empty keeps its id at 0, and that 0 is what reaches
                ' GetSimpleSearchTable.
                Dim ItemId As Integer
                Dim ExecutiveId As Integer
                Dim MarketSegmentId As Integer
                Dim StatusId As Integer
                Dim ContryId As Integer
                Dim StateId As Integer
                Dim CampainId As Integer

                If GiroLookUpEdit.EditValue IsNot Nothing Then
                    ItemId = CType(GiroLookUpEdit.EditValue, Integer)
                End If

                If ExecutiveLookUpEdit.EditValue IsNot Nothing Then
                    ExecutiveId = CType(ExecutiveLookUpEdit.EditValue, Integer)
                End If

                If MarketSegmentLookUpEdit.EditValue IsNot Nothing Then
                    MarketSegmentId = CType(MarketSegmentLookUpEdit.EditValue, Integer)
                End If

                If StatusLookUpEdit.EditValue IsNot Nothing Then
                    StatusId = CType(StatusLookUpEdit.EditValue, Integer)
                End If

                If CountryLookUpEdit.EditValue IsNot Nothing Then
                    ContryId = CType(CountryLookUpEdit.EditValue, Integer)
                End If

                If StateLookUpEdit.EditValue IsNot Nothing Then
                    StateId = CType(StateLookUpEdit.EditValue, Integer)
                End If

                If CampainLookUpEdit.EditValue IsNot Nothing Then
                    CampainId = CType(CampainLookUpEdit.EditValue, Integer)
                End If

                ' The arguments are positional, in this order: name, RFC, code, item, executive,
                ' segment, status, contact, country, state, phone and campaign; a change to the
                ' Client signature must keep this call in step.
                Dim _Client As New Client
                ClientGridControl.DataSource = _Client.GetSimpleSearchTable(NombreComercialTextEdit.Text, RFCTextEdit.Text, _
                                                 CodeTextEdit.Text, ItemId, ExecutiveId, MarketSegmentId, StatusId, ContactNameTextEdit.Text, _
                                                 ContryId, StateId, PhoneTextEdit.Text, CampainId)

            Catch ey As Exception
                ' Errors from the lookups or the search are shown here; the Finally still clears
                ' the message, resets the cursor and reopens the guard.
                MessageBox.Show(String.Format("SearchSimpleButton_Click: {0}", ey.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Resets every filter and empties the grid; unlike the search, it posts no status message.
    ''' </summary>
    Private Sub CleanSearchSimpleButton_Click(sender As Object, e As EventArgs) Handles CleanSearchSimpleButton.Click
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                ' Clearing the country below runs while the guard is False, so the state list
                ' filter is cleared here directly.
                Me.Cursor = Cursors.WaitCursor
                NombreComercialTextEdit.Text = ""
                RFCTextEdit.Text = ""
                CodeTextEdit.Text = ""
                CountryLookUpEdit.EditValue = Nothing
                Dim _States As DataTable = TryCast(StateLookUpEdit.Properties.DataSource, DataTable)
                If _States IsNot Nothing Then _States.DefaultView.RowFilter = ""
                StateLookUpEdit.EditValue = Nothing
                GiroLookUpEdit.EditValue = Nothing
                ExecutiveLookUpEdit.EditValue = Nothing
                MarketSegmentLookUpEdit.EditValue = Nothing
                StatusLookUpEdit.EditValue = Nothing
                ContactNameTextEdit.Text = ""
                PhoneTextEdit.Text = ""
                CampainLookUpEdit.EditValue = Nothing
                ' Setting the grid to Nothing removes the last result, so a later double click has
                ' no row behind it.
                ClientGridControl.DataSource = Nothing
            Catch ex As Exception
                MessageBox.Show(String.Format("CleanSearchSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Passes the grid as sender, so a handler in the host can read the focused row from it.
    ''' </summary>
    Private Sub ClientGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ClientGridControl.DoubleClick
        RaiseEvent ClientGridDoubleClick(sender, e)
    End Sub
    Private Sub CountryLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles CountryLookUpEdit.EditValueChanged
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' Needs InitLookUpEdit to have run first, since the state lookup's DataSource must
                ' be a DataTable here.
                Dim _States As DataTable = CType(StateLookUpEdit.Properties.DataSource, DataTable)
                ' Filters the state list by the country key in state column 3. For example, if
                ' that column is named CountryId and country 5 is chosen, the filter is "CountryId
                ' = 5". A null or DBNull country gives an empty filter, which shows every state.
                _States.DefaultView.RowFilter = CType(IIf(IsDBNull(CountryLookUpEdit.EditValue) OrElse CountryLookUpEdit.EditValue Is Nothing, "", String.Format("{0} = {1}", _States.Columns(3).ColumnName, CountryLookUpEdit.EditValue)), String)
            Catch ex As Exception
                MessageBox.Show(String.Format("CountryLookUpEdit_EditValueChanged: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when no status bar is set. DoEvents repaints the bar before the slow call that
    ''' follows, but it also lets queued clicks run, and bEnableEvents makes those handlers return.
    ''' </summary>
    Private Sub SetProgramMessage(Message As String)
        If Me.MinetraStatusBar IsNot Nothing Then
            Me.MinetraStatusBar.ProgramMessage = Message
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Each cached table is bound with column 0 as the value and column 1 or 2 as the display text,
    ''' so any table put in a property must keep that layout. A table that is Nothing or has no rows
    ''' is fetched again, so an empty preloaded table is replaced.
    ''' </summary>
    Public Sub InitLookUpEdit()
        Try
            Me.SetProgramMessage("Obteniendo la tabla de giros...")
            If dtCoreBusiness Is Nothing OrElse dtCoreBusiness.Rows.Count <= 0 Then
                dtCoreBusiness = CLS_CoreBusiness_BAL.GetSimpleHelpTable
            End If
            With GiroLookUpEdit.Properties
                .DataSource = dtCoreBusiness
                .DisplayMember = dtCoreBusiness.Columns(1).ColumnName
                .ValueMember = dtCoreBusiness.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo la tabla de pais...")
            If dtCountry Is Nothing OrElse dtCountry.Rows.Count <= 0 Then
                dtCountry = Country.GetSimpleHelpTable
            End If
            With CountryLookUpEdit.Properties
                .DataSource = dtCountry
                .DisplayMember = dtCountry.Columns(2).ColumnName
                .ValueMember = dtCountry.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo la tabla de estados...")
            If dtState Is Nothing OrElse dtState.Rows.Count <= 0 Then
                dtState = State.GetSimpleHelpTable
            End If
            With StateLookUpEdit.Properties
                .DataSource = dtState
                .DisplayMember = dtState.Columns(2).ColumnName
                .ValueMember = dtState.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo la tabla de ejecutivos...")
            If dtExecutives Is Nothing OrElse dtExecutives.Rows.Count <= 0 Then
                Dim _ExecutivesBAL As New CLS_PasswordsTable
                dtExecutives = _ExecutivesBAL.GetSimpleHelpTable
            End If
            With ExecutiveLookUpEdit.Properties
                .DataSource = dtExecutives
                .DisplayMember = dtExecutives.Columns(2).ColumnName
                .ValueMember = dtExecutives.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo la tabla de segmentos de mercado...")
            If dtMarketSegment Is Nothing OrElse dtMarketSegment.Rows.Count <= 0 Then
                dtMarketSegment = CLS_MarketSegmentBAL.GetSimpleHelpTable
            End If
            With MarketSegmentLookUpEdit.Properties
                .DataSource = dtMarketSegment
                .DisplayMember = dtMarketSegment.Columns(1).ColumnName
                .ValueMember = dtMarketSegment.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo la tabla de estatus...")
            If dtStatus Is Nothing OrElse dtStatus.Rows.Count <= 0 Then
                dtStatus = CLS_StatusBAL.GetSimpleHelpTable
            End If
            With StatusLookUpEdit.Properties
                .DataSource = dtStatus
                .DisplayMember = dtStatus.Columns(1).ColumnName
                .ValueMember = dtStatus.Columns(0).ColumnName
            End With

            Me.SetProgramMessage("Obteniendo tabla de campañas disponibles...")
            ' Campaigns are not cached: they are fetched on every call, and the table is kept only
            ' as the lookup's DataSource.
            Dim dtCampaign As DataTable = CLS_CampainBAL.GetSimpleHelpTable
            With CampainLookUpEdit.Properties
                .DataSource = dtCampaign
                .DisplayMember = dtCampaign.Columns(1).ColumnName
                .ValueMember = dtCampaign.Columns(0).ColumnName
            End With

        Catch ex As Exception
            ' Any failure stops the rest of the bindings, so the lookups after the failing one
            ' stay unbound.
            MessageBox.Show(String.Format("PerformRPTPublisherForm: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "Propiedades"
    Public Event ClientGridDoubleClick(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Optional; when it is Nothing, status messages are skipped.
    ''' </summary>
    Public Property MinetraStatusBar As MinetraXtraStatusBar

    ''' <summary>
    ''' Business-line table for GiroLookUpEdit: value in column 0, display text in column 1.
    ''' </summary>
    Public Property dtCoreBusiness As DataTable

    ''' <summary>
    ''' Country table: value in column 0, display text in column 2.
    ''' </summary>
    Public Property dtCountry As DataTable

    ''' <summary>
    ''' State table: value in column 0, display text in column 2, and the country key in column 3,
    ''' which the country filter uses.
    ''' </summary>
    Public Property dtState As DataTable

    ''' <summary>
    ''' Executive table, loaded through CLS_PasswordsTable: value in column 0, display text in
    ''' column 2.
    ''' </summary>
    Public Property dtExecutives As DataTable

    ''' <summary>
    ''' Market segment table: value in column 0, display text in column 1.
    ''' </summary>
    Public Property dtMarketSegment As DataTable

    ''' <summary>
    ''' Status table: value in column 0, display text in column 1.
    ''' </summary>
    Public Property dtStatus As DataTable

#End Region


End Class
