' A DevExpress bar filter item that chooses its in-place editor from the field type and help
' settings, and fills its value from a lookup list. LoadControlConfiguration reads FieldName,
' eBookFieldType, HelpId, FilterBarManager, FilterDescription and Obligatorio once to build and
' register the editor, so those must be set before it runs. The editor's button, a double-click
' and the F4 key all lead to PerformHelp, which writes the chosen value into EditValue.
' GetFilterActualValue lets one filter read a sibling filter's value by VariableName, so that a
' parent filter can narrow a child's help list.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Public Class SelectFilterBarEditItem
	Inherits BarEditItem

	''' <summary>
	''' Typed as Object so one field can hold a date, button or text repository editor; Name is
	''' therefore set on it through late binding.
	''' </summary>
	Private m_RepositoryEditor As Object
	''' <summary>
	''' Compared without regard to case: "FECHA" gives a date editor and "NUMERO" limits typing to
	''' digits.
	''' </summary>
	Private m_eBookFieldType As String
	Public Property eBookFieldType() As String
		Get
			Return m_eBookFieldType
		End Get
		Set(ByVal value As String)
			m_eBookFieldType = value
		End Set
	End Property

       ''' <summary>
       ''' PerformHelp uses this with FieldName to list values straight from the table; when either
       ''' one is empty, HelpId drives the lookup instead.
       ''' </summary>
       Public Property FieldTableName As String = ""
	Private m_FieldName As String
       Public Property FieldName() As String
           Get
               Return m_FieldName
           End Get
           Set(ByVal value As String)
               m_FieldName = value
           End Set
       End Property

	Private m_FilterBarManager As DevExpress.XtraBars.BarManager
	Public Property FilterBarManager() As DevExpress.XtraBars.BarManager
		Get
			Return m_FilterBarManager
		End Get
		Set(ByVal value As DevExpress.XtraBars.BarManager)
			m_FilterBarManager = value
		End Set
	End Property

	Private m_FilterDescription As String
	Public Property FilterDescription() As String
		Get
			Return m_FilterDescription
		End Get
		Set(ByVal value As String)
			m_FilterDescription = value
		End Set
	End Property

	Private m_JoinConditionOperator As String
	Public Property JoinConditionOperator() As String
		Get
			Return m_JoinConditionOperator
		End Get
		Set(ByVal value As String)
			m_JoinConditionOperator = value
		End Set
	End Property

	Private m_CompareOperator As String
	Public Property CompareOperator() As String
		Get
			Return m_CompareOperator
		End Get
		Set(ByVal value As String)
			m_CompareOperator = value
		End Set
	End Property

	Private m_VariableName As String
	Public Property VariableName() As String
		Get
			Return m_VariableName
		End Get
		Set(ByVal value As String)
			m_VariableName = value
		End Set
	End Property


	''' <summary>
	''' A value above zero gives a button editor in LoadControlConfiguration, and PerformHelp uses
	''' it when no table is set.
	''' </summary>
	Public Property HelpId As Integer
	Public Property Obligatorio As Boolean = False
	Public Property SoloLectura As Boolean = False
	''' <summary>
	''' VariableName of another filter on the same bar, whose current value is passed to this help's
	''' template filter.
	''' </summary>
	Public Property FiltroPadre As String
	Public Property AyudaMultiple As Boolean = False 
	''' <summary>
	''' When true, the help writes into a temporary TextEdit and its text is copied, instead of
	''' taking the first column of one selected row.
	''' </summary>
	Public Property MultiHelp As Boolean 

	Public Sub FilterButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
		PerformHelp()
	End Sub

	Public Sub FilterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		If (e.KeyCode = Keys.F4) Then
			PerformHelp()
		End If
	End Sub

	''' <summary>
	''' For NUMERO fields this drops any key that is neither a digit nor a control key such as
	''' Backspace, so '5' passes while '.' or '-' is dropped.
	''' </summary>
	Private Sub EditorKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		If (String.Compare(eBookFieldType, "NUMERO", True) = 0) Then
			If (Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar)) Then
				e.Handled = True
			End If
		End If
	End Sub

	Public Sub LoadControlConfiguration()
		Try
			If (Not String.IsNullOrEmpty(eBookFieldType)) Then
				' The date case is checked before HelpId, so a FECHA field never gets the help
				' button even when HelpId is set.
				Select Case eBookFieldType.Trim.ToUpper
					Case "FECHA"
						Me.m_RepositoryEditor = New RepositoryItemDateEdit
						Me.m_RepositoryEditor.Name = String.Format("{0}DateEdit", Me.FieldName)
					Case Else
						If (Me.HelpId > 0) Then
							Dim control As RepositoryItemButtonEdit = New RepositoryItemButtonEdit
							Me.m_RepositoryEditor = control
							Me.m_RepositoryEditor.Name = String.Format("{0}ButtonEdit", Me.FieldName)
							AddHandler control.ButtonClick, New ButtonPressedEventHandler(AddressOf Me.FilterButtonClick)
							AddHandler control.DoubleClick, New EventHandler(AddressOf Me.FilterButtonClick)
							AddHandler control.KeyDown, New KeyEventHandler(AddressOf Me.FilterKeyDown)
						Else
							Me.m_RepositoryEditor = New RepositoryItemTextEdit
							Me.m_RepositoryEditor.Name = String.Format("{0}TextEdit", Me.FieldName)
						End If
				End Select
			Else
				Me.m_RepositoryEditor = New RepositoryItemTextEdit
				Me.m_RepositoryEditor.Name = String.Format("{0}TextEdit", Me.FieldName)
			End If
			' Without a manager the editor is still assigned to Edit, but it is not added to any
			' repository.
			If (Me.FilterBarManager IsNot Nothing) Then
				Me.FilterBarManager.RepositoryItems.Add(Me.m_RepositoryEditor)
			End If
			Me.Edit = TryCast(Me.m_RepositoryEditor, RepositoryItem)
			' Attached for every editor type, but it only filters keys for NUMERO fields.
			AddHandler Me.Edit.KeyPress, New KeyPressEventHandler(AddressOf Me.EditorKeyPress)
			Me.Description = Me.FilterDescription
			Me.Caption = Me.FilterDescription
			Me.PaintStyle = BarItemPaintStyle.CaptionGlyph
			Me.Width = 112
			' Required filters are drawn in bold; all others use the regular font at the same
			' size.
			If (Obligatorio) Then
				Me.ItemAppearance.SetFont(New Font("Arial", 10.0!, FontStyle.Bold))
			Else
				Me.ItemAppearance.SetFont(New Font("Arial", 10.0!))
			End If
		Catch ex As Exception
			' The exception is shown and then swallowed, so the item can be left without an
			' editor.
			MessageBox.Show(String.Format("SelectFilterBarEditItem.LoadControlConfiguration: {0}", ex.Message))
		End Try
	End Sub

	Public Sub PerformHelp()

		If ((Not String.IsNullOrEmpty(Me.FieldTableName)) AndAlso (Not String.IsNullOrEmpty(Me.FieldName))) Then
			' Grouping by the field returns each distinct value once, taken from rows with num_doc
			' above zero; for example, FieldName code and FieldTableName orders give "select code
			' from orders where num_doc > 0 group by code".
			Dim s As String = String.Format("select {0} from {1} where num_doc > 0 group by {0}", FieldName, FieldTableName)

			Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(s, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
			If (Not dt Is Nothing AndAlso dt.Rows.Count > 0) Then
				' The description falls back to the field name, so the help title and the column
				' caption are not empty; the change stays on the item.
				If (String.IsNullOrEmpty(Me.FilterDescription)) Then
					Me.FilterDescription = Me.FieldName
				End If
				Dim selectedRow As DataRow = PROCNASA.Funciones.ayudaF4x_(dt, "", String.Format("Ayuda de {0}", Me.FilterDescription), Me.FieldName, Me.FilterDescription, "", "", "", "", "", "")
				If (Not selectedRow Is Nothing) Then
					' The row is read by FieldName, the only column the query returns.
					Me.EditValue = selectedRow.Item(Me.FieldName).ToString.Trim
				End If
			End If
		ElseIf (Me.HelpId > 0) Then
			Dim mgr As New CLS_HELP
			Dim helpDef As CLS_TabEstInfo = mgr.GetHelp(Me.HelpId)

			Dim FilterString As String = ""
			' A template filter on the help definition becomes a filter string here; FilterId is
			' then set to zero on the definition before it is passed on.
			If (Not helpDef Is Nothing) AndAlso (helpDef.FilterId > 0) Then
				Dim TemplateFilters As New InternalBooks.CLS_TemplateFilters(helpDef.FilterId)
				If (Not String.IsNullOrEmpty(Me.FiltroPadre)) Then
					Dim filterValues As New ArrayList
					' The list holds a single element: the parent filter's current value.
					filterValues.Add(GetFilterActualValue(Me.FiltroPadre))
					TemplateFilters.FillFilter(filterValues)
				End If
				FilterString = InternalBooks.CLS_TemplateFilters.GenerateFilterString(TemplateFilters.FilterCollection, True)
				helpDef.FilterId = 0
			End If

			Dim fh As New eBook.CLS_PERFORMHELP(Nothing, helpDef, Me.AyudaMultiple, FilterString, 0)
			If (Me.MultiHelp) Then
				Using ed As New DevExpress.XtraEditors.TextEdit
					fh.TargetTextBox = ed
					fh.PerformHelp()
					Me.EditValue = ed.Text
				End Using
			Else
				Dim helpRow As DataRowView = fh.SelectFromHelp(helpDef, "")
				If (Not helpRow Is Nothing) Then
					' The first column of the chosen row becomes the value.
					Me.EditValue = helpRow.Item(0).ToString
				End If
			End If

		End If
       End Sub

	Public Function GetFilterActualValue(ByVal FilterName As String) As Object
		Dim pm As Object = Nothing
		Try
			' The manager's form is cast to FilterBarXtraUserControl; a missing manager or another
			' form type throws, the error is shown, and Nothing is returned.
			Dim picker As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl = Me.FilterBarManager.Form
			If (Not String.IsNullOrEmpty(FilterName)) Then
				For Each filterLink As BarItemLink In picker.FilterBar.ItemLinks
					Dim filterSelection As SelectFilterBarEditItem = TryCast(filterLink.Item, SelectFilterBarEditItem)
					' Takes the first item whose VariableName matches the name, ignoring case;
					' later items with the same name are not read, and Nothing is returned when
					' none matches.
					If (filterSelection IsNot Nothing AndAlso String.Compare(filterSelection.VariableName, FilterName, True) = 0) Then
						pm = filterSelection.EditValue
						Exit For
					End If
				Next
			End If
		Catch ex As Exception
			MessageBox.Show(String.Format("GetFilterActualValue: {0}", ex.Message))
		End Try
		Return pm
	End Function

End Class
