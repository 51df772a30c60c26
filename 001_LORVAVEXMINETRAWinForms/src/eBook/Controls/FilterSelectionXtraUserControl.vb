' A filter row control for an eBook search form, which lets the user pick a comparison operator
' and enter a value for one field. AddControl fills the operator list, binds it, and picks a date
' or text editor by FieldType. It then docks the row into a container. SetDefaultValue can
' pre-fill the value. PerformHelp opens a lookup for the text value, either from distinct values
' in a table column or from a help definition. GetFilterActualValue reads a sibling row's value so
' that one filter's help can depend on a parent filter.
Imports LORVAVEX.MINETRA.WinForms.eBook.GlobalObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.CLS_GLOBAL
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports PresentationLogic.Global
Imports System.Windows.Forms
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks


Namespace eBook.Controls
Public Class FilterSelectionXtraUserControl
    Sub New()
        ' Direction is set before InitializeComponent, so every instance starts as Entrada unless
        ' the caller changes it later.
        Me.Direction = eDirection.Entrada
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' This changes the application-wide default look and feel, so it affects every DevExpress
        ' control that uses the default skin, not only this row.
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("DevExpress Style")
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Private m_SoloLectura As Boolean
    Public Property SoloLectura() As Boolean
        Get
            Return m_SoloLectura
        End Get
        Set(ByVal value As Boolean)
            m_SoloLectura = value
            ' Only True is acted on; setting False afterwards does not clear ReadOnly on the
            ' editors.
            If SoloLectura Then
                Me.FilterValueDateEdit.Properties.ReadOnly = True
                Me.FilterValueTextEdit.Properties.ReadOnly = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read only by AddControl, where it turns the caption red.
    ''' </summary>
    Private m_Obligatorio As Boolean
    Public Property Obligatorio() As Boolean
        Get
            Return m_Obligatorio
        End Get
        Set(ByVal value As Boolean)
            m_Obligatorio = value
        End Set
    End Property
    Public Property FilterName As String
    Public Property FilterPrompt As String
    Public Property FieldType As String
    Public Property CompareOperator As String
    Public Property FieldTableName As String
    Public Property FieldName As String
    Public Property HelpId As Integer
    Public Property Direction As eDirection
    Enum eDirection
        Entrada = 0
        Salida = 1
    End Enum
    ''' <summary>
    ''' Becomes True when SetDefaultValue accepts a value for the field type.
    ''' </summary>
    Public Property ParameterHasBeenGiven As Boolean
    ''' <summary>
    ''' Holds the FilterName of a sibling row whose current value is passed to the help filter in
    ''' PerformHelp.
    ''' </summary>
    Public Property FiltroPadre As String
    Public Property AyudaMultiple As Boolean
    ''' <summary>
    ''' LoadOperators must run first, because the lookup below binds to dtOperadores by column
    ''' position. On success the row is added to FilterContainer and True is returned; on an
    ''' exception a message is shown instead.
    ''' </summary>
    Public Function AddControl(ByVal FilterContainer As Control) As Boolean
        Try
            Me.LoadOperators()

            CompareOperatorLookUpEdit.Properties.DataSource = dtOperadores
            ' Column 0 (OPERADOR) is the stored value, and column 1 (DESCRIPCION) is the text the
            ' user sees.
            CompareOperatorLookUpEdit.Properties.ValueMember = dtOperadores.Columns(0).ColumnName
            CompareOperatorLookUpEdit.Properties.DisplayMember = dtOperadores.Columns(1).ColumnName

            FieldNameTextEdit.Text = FilterPrompt
            If Obligatorio Then
                FieldNameTextEdit.ForeColor = Color.Red
            End If
            CompareOperatorLookUpEdit.EditValue = CompareOperator
            ' If CompareOperator matches no loaded row, the lookup shows no text and is hidden.
            ' For example, "LIKE" on a NUMERO field is not loaded, so the operator box disappears.
            If String.IsNullOrEmpty(CompareOperatorLookUpEdit.Text.Trim()) Then
                CompareOperatorLookUpEdit.Visible = False
            End If
            ' The comparison ignores case, so "fecha" also gets the date editor. All other types
            ' use the text editor.
            If String.Compare(FieldType, "FECHA", True) = 0 Then
                FilterValueDateEdit.Visible = True
                FilterValueTextEdit.Visible = False
            Else
                FilterValueDateEdit.Visible = False
                FilterValueTextEdit.Visible = True
            End If
            ' This only hides the help button. F4 and double-click still call PerformHelp, which
            ' can use FieldTableName instead.
            If Me.HelpId = 0 Then
                Me.FilterValueTextEdit.Properties.Buttons(0).Visible = False
            End If

            ' With top docking, bringing each new row to the front puts it below the rows already
            ' docked. Rows therefore stack downward in the order they are added.
            Me.Dock = DockStyle.Top
            FilterContainer.Controls.Add(Me)
            Me.BringToFront()

            Return True
        Catch ex As Exception
            MessageBox.Show("AddControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error")
        End Try
    End Function
    ''' <summary>
    ''' FECHA and NUMERO values are accepted only if they parse. For example, "abc" on a NUMERO
    ''' field leaves both the editor and ParameterHasBeenGiven unchanged. Any other type takes the
    ''' value as it is.
    ''' </summary>
    Public Sub SetDefaultValue(ByVal DefaultValue As Object)
        Select Case FieldType.Trim.ToUpper
            Case "FECHA"
                If IsDate(DefaultValue) Then
                    Me.FilterValueDateEdit.EditValue = DefaultValue
                    ParameterHasBeenGiven = True
                End If
            Case "NUMERO"
                If IsNumeric(DefaultValue) Then
                    Me.FilterValueTextEdit.EditValue = DefaultValue
                    ParameterHasBeenGiven = True
                End If
            Case Else
                Me.FilterValueTextEdit.EditValue = DefaultValue
                ParameterHasBeenGiven = True
        End Select
    End Sub
    ''' <summary>
    ''' Adds six comparison operators for every field type. LIKE is added only for CLAVE or TEXTO,
    ''' compared without regard to case.
    ''' </summary>
    Private Function LoadOperators() As Boolean
        Try
            Dim dr As DataRow

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = "="
            dr("DESCRIPCION") = "Igual a"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = ">"
            dr("DESCRIPCION") = "Mayor que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = "<"
            dr("DESCRIPCION") = "Menor que"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = ">="
            dr("DESCRIPCION") = "Mayor Igual"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = "<="
            dr("DESCRIPCION") = "Menor Igual"
            Me.dtOperadores.Rows.Add(dr)

            dr = Me.dtOperadores.NewRow
            dr("OPERADOR") = "<>"
            dr("DESCRIPCION") = "diferente a"
            Me.dtOperadores.Rows.Add(dr)


            If String.Compare(FieldType, "CLAVE", True) = 0 OrElse
                String.Compare(FieldType, "TEXTO", True) = 0 Then
                dr = Me.dtOperadores.NewRow
                dr("OPERADOR") = "LIKE"
                dr("DESCRIPCION") = "similar a"
                Me.dtOperadores.Rows.Add(dr)
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("LoadOperators(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function
    Private Sub FilterValueTextEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FilterValueTextEdit.KeyPress
        If String.Compare(FieldType, "NUMERO", True) = 0 Then
            ' Only digits and control keys such as Backspace get through, so a decimal point or
            ' minus sign is rejected.
            If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FilterValueTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilterValueTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.PerformHelp()
        End If
    End Sub

    Private Sub FilterValueTextEdit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterValueTextEdit.GotFocus
        Try

            ' The F4 hint appears whenever either help source in PerformHelp is available.
            If Not String.IsNullOrEmpty(Me.FieldTableName) OrElse
                Me.HelpId > 0 Then
                Me.SetProgramMessage("<F4> Ayuda de " & Me.FilterPrompt)
            End If

        Catch ex As Exception
            MessageBox.Show("FilterValueTextEdit(" & ex.TargetSite.Name & "): " & ex.Message, "Error")
        End Try
    End Sub

    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterValueTextEdit.Leave
        Me.SetProgramMessage("")
    End Sub

    Private Sub txtFiltro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterValueTextEdit.DoubleClick
        Me.PerformHelp()
    End Sub

    Private Sub FilterValueTextEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FilterValueTextEdit.ButtonClick
        Me.PerformHelp()
    End Sub

    ''' <summary>
    ''' Table-based help takes priority when both FieldTableName and FieldName are set; HelpId is
    ''' used only otherwise. The query returns the distinct values of the column in rows where
    ''' num_doc is greater than zero. A chosen row's value is trimmed and written into the text
    ''' editor.
    ''' </summary>
    Private Sub PerformHelp()

        If Not String.IsNullOrEmpty(FieldTableName) AndAlso Not String.IsNullOrEmpty(FieldName) Then
            Dim strSQL As String = String.Format("select {0} from {1} where num_doc > 0 group by {0}", FieldName, FieldTableName)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then


                If String.IsNullOrEmpty(FilterPrompt) Then
                    ' This fallback changes FilterPrompt permanently, so later hints and help
                    ' titles also use the field name.
                    FilterPrompt = FieldName
                End If
                Dim drSelectedRow As DataRow

                drSelectedRow = Funciones.ayudaF4x_(dt, "", String.Format("Ayuda de {0}", Me.FilterPrompt), Me.FieldName, Me.FilterPrompt, "", "", "", "", "", "")

                If Not drSelectedRow Is Nothing Then
                    Me.FilterValueTextEdit.Text = drSelectedRow(FieldName).ToString().Trim()
                End If
            End If
        ElseIf Me.HelpId > 0 Then
            Dim oBL As New CLS_HELP
            Dim oEO As CLS_TabEstInfo = oBL.GetHelp(HelpId)
            Dim strFiltro As String = ""
            If Not oEO Is Nothing AndAlso oEO.FilterId > 0 Then
                Dim col As New CLS_TemplateFilters(oEO.FilterId)
                ' When a parent filter is named, its current value is passed as the single
                ' argument to FillFilter before the filter string is generated.
                If Not String.IsNullOrEmpty(FiltroPadre) Then
                    Dim list As New ArrayList
                    list.Add(GetFilterActualValue(FiltroPadre))

                    col.FillFilter(list)

                End If
                strFiltro = CLS_TemplateFilters.GenerateFilterString(col.FilterCollection, True)
                oEO.FilterId = 0


            End If
            ' The text editor is passed in so the help can write its result there. The string
            ' built from the help's filter, if any, goes in as well.
            Dim oHelp As New CLS_PERFORMHELP(FilterValueTextEdit, oEO, Me.AyudaMultiple, strFiltro, 0)
            oHelp.PerformHelp()
        End If



    End Sub


    ''' <summary>
    ''' This does nothing unless the hosting form is an eBookGeneralRibbonForm.
    ''' </summary>
    Function SetProgramMessage(Message As String) As Boolean
        Dim dialog As eBookGeneralRibbonForm = TryCast(Me.FindForm(), eBookGeneralRibbonForm)
        If Not dialog Is Nothing Then
            dialog.SetProgramMessage(Message)

        End If
    End Function
    ''' <summary>
    ''' Returns the value of the first sibling whose FilterName matches, ignoring case. It reads the
    ''' date editor for FECHA and the text editor otherwise. It returns Nothing for an empty name,
    ''' when no sibling matches, or after an error message.
    ''' </summary>
    Public Function GetFilterActualValue(FilterName As String) As Object
        Dim res As Object = Nothing
        Try

            ' If the parent is not an XtraScrollableControl, or a sibling is not a filter row, an
            ' exception is raised. It is caught below, and Nothing is returned.
            Dim parent = CType(Me.Parent, XtraScrollableControl)
            If Not String.IsNullOrEmpty(FilterName) Then
                For Each fltr As FilterSelectionXtraUserControl In parent.Controls
                    If String.Compare(fltr.FilterName, FilterName, True) = 0 Then
                        Select Case fltr.FieldType.Trim.ToUpper
                            Case "FECHA"
                                res = fltr.FilterValueDateEdit.EditValue
                            Case Else
                                res = fltr.FilterValueTextEdit.EditValue
                        End Select
                        Exit For
                    End If
                Next
            End If
            Return res
        Catch ex As Exception
            MessageBox.Show(String.Format("GetFilterActualValue: {0}", ex.Message))
        End Try
        Return res
    End Function
End Class
End Namespace
