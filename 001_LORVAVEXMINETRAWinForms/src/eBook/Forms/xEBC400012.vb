' This form shows the numeric fields of a template field collection in one grid, and those numeric
' fields that carry a formula in another. It then lets the user unlock the letter, order and
' formula columns and writes the edited rows back into the field objects. The caller sets Fields
' before the form loads. Load fills dtNumbers and dtFormulas once. The edit button unlocks the
' columns and resets row states. The save button rejects repeated letters, copies modified rows to
' fields matched by name and section, and closes with DialogResult OK. Each handler switches off
' the shared bEnableEvents flag while it runs, so the other guarded handlers ignore events raised
' meanwhile.
Imports DevExpress.XtraBars.Ribbon
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
Public Class xEBC400012

#Region " Code "
#Region "Declarations"
	'Private Variables
	Dim m_NumberFields() As CLS_Template_Fields = New CLS_Template_Fields() {}
	Dim m_FormulaFields() As CLS_Template_Fields = New CLS_Template_Fields() {}
	''' <summary>
	''' Source of both grids and target of the save; it stays Nothing until the caller assigns
	''' Fields.
	''' </summary>
	Private m_Fields As CLS_Template_Field_Collection
	''' <summary>
	''' Must be assigned before Load runs, because the grids are built from it only once; saving
	''' changes the field objects that GetField returns from this collection.
	''' </summary>
	Public Property Fields() As CLS_Template_Field_Collection
		Get
			Return m_Fields
		End Get
		Set(ByVal value As CLS_Template_Field_Collection)
			m_Fields = value
		End Set
	End Property


#End Region


#Region "Init Form"
	Public Sub New()

		' Esta llamada es exigida por el diseñador.
		InitializeComponent()
		' Agregue cualquier inicialización después de la llamada a InitializeComponent().

	End Sub
#End Region


#Region "Form Functions"

#Region "EC40007 Form Functions"
	Private Sub xEC400013_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
		' bStart makes the body run only on the first Load, so the tables are not filled twice.
		If bStart Then
			bStart = False
			If bEnableEvents = True Then
				Try
					'To show the find panel
					Me.NumberFieldsGridView.ShowFindPanel()
					Me.FormulaFieldsGridView.ShowFindPanel()

					'disable events
					Me.bEnableEvents = False
					Me.Cursor = Cursors.WaitCursor

                    Me.FormNameBarStaticItem.Caption = Me.Name  'Set form Name
					LoadNumbersandFormulas()
					SetProgramMessage("<ESC> para salir")
				Catch ex As Exception
					MessageBox.Show("Error en la función EC400012_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Finally
					Me.Cursor = Cursors.Default
					bEnableEvents = True
				End Try
			End If
        End If
    End Sub


    'Ribbon Events
#Region "Ribbon Events"
    Private Sub EditarLetrasBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditarLetrasBarButtonItem.ItemClick
		' Only runs when no other guarded handler is active; the flag is restored in Finally even
		' if setting the columns fails.
		If bEnableEvents = True Then
			bEnableEvents = False
			Try
				SetProgramMessage("Habilitando la edición de la columna...")

				'Enable a number field letter
                With colLetter1.OptionsColumn
                    .AllowEdit = True
                    .AllowFocus = True
                    .ReadOnly = False
                End With

                With colOrder.OptionsColumn
                    .AllowEdit = True
                    .AllowFocus = True
                    .ReadOnly = False
                End With

                With colFormula.OptionsColumn
                    .AllowEdit = True
                    .AllowFocus = True
                    .ReadOnly = False
                End With

                With NumberFieldsGridView.OptionsBehavior
                    .Editable = True
					.ReadOnly = False
				End With
				NumberFieldsGridControl.Focus()

				' Rows added by Rows.Add stay in the Added state even after edits, so without
				' AcceptChanges the ModifiedCurrent selects in save would find nothing; after this
				' call only edits made from now on count as modified.
				dtNumbers.AcceptChanges()
				dtFormulas.AcceptChanges()

                ' Save becomes visible only after editing is unlocked, so it always runs on tables
                ' whose row states were reset above.
                EditarLetrasBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                GuardarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
			Catch ex As Exception
				MessageBox.Show("Error en la función EditarLetrasBarButtonItem_ItemClick(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Finally
				SetProgramMessage("")
				Me.Cursor = Cursors.Default
				bEnableEvents = True
			End Try
		End If
    End Sub

    Private Sub GuardarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles GuardarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Escribimos los valores de las nuevas letras en los campos...")
                RibbonControl.Focus()  'éste se tiene que poner si o si para que salgan los campos de edición del grid al final.

                Dim lstLetters As New List(Of String)
                Dim rowNumbers() As DataRow

                ' Empty letters are filtered out and whitespace-only ones are skipped by the Trim
                ' check; the comparison is case-sensitive, so "a" and "A" both pass. With letters
                ' A, B, A the second A throws, the Catch shows the message, and the form stays
                ' open with nothing written.
                rowNumbers = Me.dtNumbers.Select("letter <> ''", "letter asc", DataViewRowState.CurrentRows)
                For Each row As DataRow In rowNumbers    'Buscamos si no existe una letra que se repita en otras filas
                    If row("letter").ToString().Trim() <> String.Empty Then
                        If Not lstLetters.Contains(row("letter").ToString().Trim()) Then
                            lstLetters.Add(row("letter").ToString().Trim())
                        Else
                            Throw New Exception(String.Format("Existen 2 campos con la letra [{0}].", row("letter").ToString().Trim()))
                        End If
                    End If
                Next

                'Convertimos los órdenes de las fórmulas modificadas antes de escribir ningún campo
                For Each row As DataRow In dtFormulas.Select("", "", DataViewRowState.ModifiedCurrent)
                    ' The value is discarded; a non-numeric or null order makes CInt throw here,
                    ' so the save stops before any field is changed.
                    Dim orderValue As Integer = CInt(row("order"))
                Next

                SetProgramMessage("Sobreescribimos las letras...")
                'Buscamos las letras modificadas
                Dim oField As CLS_Template_Fields
                ' Only number rows edited after the edit click are written back; CChar keeps the
                ' first character of Seccion, and a row whose field cannot be found is skipped
                ' silently.
                rowNumbers = dtNumbers.Select("", "", DataViewRowState.ModifiedCurrent)
                For Each row As DataRow In rowNumbers
                    'Sobreescribimos en el campo la letra seleccionada por el usuario en el grid
                    oField = Me.Fields.GetField(CStr(row("Campo")), CChar(row("Seccion")))
                    If oField IsNot Nothing Then
                        oField.Letter = CStr(row("letter"))
                    End If
                Next

                SetProgramMessage("Sobreescribimos las fórmulas...")
                'Buscamos las formulas modificadas
                rowNumbers = dtFormulas.Select("", "", DataViewRowState.ModifiedCurrent)
                For Each row As DataRow In rowNumbers
                    'Sobreescribimos en el campo el orden y la fórmula
                    Dim formulaField As CLS_Template_Fields = Me.Fields.GetField(CStr(row("FieldName")), CChar(row("section")))
                    If formulaField IsNot Nothing Then
                        formulaField.CalculationOrder = CInt(row("order"))
                        formulaField.Formula = row("formula").ToString().Trim()
                    End If
                Next
                ' DialogResult OK only when every step above succeeded; on an exception the form
                ' stays open without a result.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                MessageBox.Show("GuardarBarButtonItem_ItemClick: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

#End Region
#End Region

#Region "Routines"
    ''' <summary>
    ''' Only fields whose FieldType, trimmed and upper-cased, equals "NUMERO" get a number row;
    ''' those with a non-blank Formula also get a formula row. For example, three numeric fields,
    ''' one with formula "A+B", give three number rows and one formula row; a Nothing or empty
    ''' collection leaves both tables empty.
    ''' </summary>
    Private Sub LoadNumbersandFormulas()
        Try
            Dim oCampo As CLS_Template_Fields
            Dim dRow As DataRow
            If Me.Fields IsNot Nothing AndAlso Me.Fields.Count > 0 Then
                For Each oRecord As CLS_Template_Fields In Me.Fields
                    'Si es un campo numérico, cargamos los numeros
                    If oRecord IsNot Nothing AndAlso oRecord.FieldType.Trim.ToUpper = "NUMERO" Then
                        oCampo = oRecord
                        dRow = Me.dtNumbers.NewRow
                        dRow("letter") = oCampo.Letter
                        dRow("description") = oCampo.Description
                        dRow("Campo") = oCampo.FieldName
                        ' The section is stored with the field name because save looks the field
                        ' up again by both.
                        dRow("Seccion") = oCampo.SectionType
                        Me.dtNumbers.Rows.Add(dRow)

                        'If the Number has a Formula, then show it
                        If oCampo.Formula.Trim() <> "" Then
                            dRow = Me.dtFormulas.NewRow
                            dRow("order") = oCampo.CalculationOrder
                            dRow("letter") = oCampo.Letter
                            dRow("description") = oCampo.Description
                            dRow("FieldName") = oCampo.FieldName
                            dRow("section") = oCampo.SectionType
                            dRow("formula") = oCampo.Formula
                            Me.dtFormulas.Rows.Add(dRow)
                        End If
                        oCampo = Nothing
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función LoadNumberandFormulas: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
