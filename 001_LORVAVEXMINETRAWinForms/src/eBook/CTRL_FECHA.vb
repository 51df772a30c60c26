' Date or time entry field for a document form, backed by a field definition that sets its
' read-only state, whether it holds a time, and its default. A textbox holds the typed value and a
' DateTimePicker is laid over the textbox's spot; each one's changes are copied into the other.
' The shared flag bContinua guards re-entry, so a handler that writes to the other control does
' not set off that control's handler again. Load lays out the picker, and then values come from
' the defaults, from parameters, or from what the user types.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Partial Public Class CTRL_FECHA

#Region "Constructor"
    ''' <summary>
    ''' Keeps the field definition that the load, clear and default routines read later; until it is
    ''' set, those routines skip their field-specific work.
    ''' </summary>
    Public Sub New(ByVal Field As CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        m_objField = Field
    End Sub
#End Region

#Region "Control's Props"
    ''' <summary>
    ''' Falls back to the textbox the first time it is read, so EditValue always has something to
    ''' act on unless another editor was assigned.
    ''' </summary>
    Public Overrides Property Editor() As Object
        Get
            If m_Editor Is Nothing Then
                m_Editor = Me.txtField
            End If
            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property
    ''' <summary>
    ''' Both accessors go through the late-bound Editor object, so whatever is assigned as Editor
    ''' must expose an EditValue member.
    ''' </summary>
    Public Overrides Property EditValue() As Object
        Get
            Return Editor.EditValue
        End Get
        Set(ByVal Value As Object)
            Editor.EditValue = Value
        End Set
    End Property
#End Region

#Region "Control's Events"
    Public Overrides Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Leaves at once if the base load left bContinua False, for example during a nested call.
    ''' </summary>
    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MyBase.CTRL_BASE_Load(sender, e)
        If Not bContinua Then Exit Sub


        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            If m_objField IsNot Nothing AndAlso m_objField.Id > 0 Then
                With m_objField
                    dtpField.Enabled = Not (.Read_Only)
                    dtpField.Location = txtField.Location
                    dtpField.Width = txtField.Width
                    dtpField.TabStop = False
                    ' bContinua is raised only around this assignment, so the picker's
                    ' ValueChanged handler runs once and writes today's date into the textbox. The
                    ' match is case-sensitive here, unlike InitDefaultValue.
                    If .DefaultValue.Trim = "HOY" Then
                        bContinua = True
                        dtpField.Value = Now()
                        bContinua = False
                    End If
                    ' Time fields use only the spin-style picker and hide the textbox, so the
                    ' picker becomes the tab stop.
                    If .HourType Then
                        dtpField.Format = System.Windows.Forms.DateTimePickerFormat.Time
                        ' Without a "HOY" default, the picker is set to today at 00:00:00.
                        If .DefaultValue.Trim <> "HOY" Then
                            'Need to change to a valid time
                            dtpField.Value = New Date(Now().Year, Now().Month, Now().Day, 0, 0, 0)
                        End If
                        dtpField.ShowUpDown = True
                        txtField.Visible = False
                        dtpField.TabStop = True
                    End If
                    With txtField
                        ' Narrows the textbox by 20 pixels, so it no longer covers the picker's
                        ' full width.
                        .Width = txtField.Width - 20
                    End With
                    ' The comment icon sits just right of the picker, and the control's width adds
                    ' up the label, picker and icon plus a 5-pixel margin.
                    PicComment.Location = New System.Drawing.Point(dtpField.Location.X + dtpField.Width + 1, dtpField.Location.Y)
                    Me.Width = lblFieldDescription.Width + dtpField.Width + PicComment.Width + 5
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_BASE_Load(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub
    Protected Overrides Sub txtField_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtField.Validating
        If Not bContinua Then Exit Sub


        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            ' A negative result keeps focus in the textbox. Clearing bContinua first also makes
            ' the picker's ValueChanged handler return early while setDateinTextbox changes
            ' dtpField.Value, which prevents a write-back loop.
            If setDateinTextbox() < 0 Then e.Cancel = True
        Catch ex As Exception
            ErrorProvider1.SetError(Me, "Debe teclear una fecha válida")
            e.Cancel = True
        Finally
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub
    Protected Overrides Sub txtField_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtField.DoubleClick
        If Not bContinua Then Exit Sub

        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            If m_objField IsNot Nothing Then
                ' Double-clicking fills in the current moment, as a short date or as a short time
                ' for hour fields.
                txtField.Text = IIf(Not (m_objField.HourType), Now().ToShortDateString, Now().ToShortTimeString)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función txtField_DoubleClick(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub
    Private Sub dtpField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpField.DropDown
        If Not bContinua Then Exit Sub

        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            If m_objField IsNot Nothing Then
                With dtpField
                    ' Copies the picker's current value into the textbox when the calendar opens.
                    txtField.Text = IIf(Not (m_objField.HourType), .Value.ToShortDateString, .Value.ToShortTimeString)
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función dtpField_DropDown(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub
    Private Sub dtpField_Validated(sender As Object, e As EventArgs) Handles dtpField.Validated
        ' Sends the picker's Validated event to the base class's textbox handler, so both editors
        ' finish validation the same way.
        MyBase.txtField_Validated(sender, e)
    End Sub
    Private Sub dtpField_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpField.ValueChanged
        If Not bContinua Then Exit Sub

        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            If m_objField IsNot Nothing Then
                With dtpField
                    ' Copies the picker's value into the textbox. It is skipped whenever bContinua
                    ' is False, which is how code elsewhere sets the picker without echoing the
                    ' value.
                    txtField.Text = IIf(Not (m_objField.HourType), .Value.ToShortDateString, .Value.ToShortTimeString)
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función dtpField_ValueChanged(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub
#End Region

#Region "Control's Functions"
    Public Overrides Sub SetDocumentNumber(ByVal num_doc As Integer, ByVal cve_enc As Integer)
        ' After the base records the document number, the existing text is reformatted and copied
        ' into the picker. The status result is ignored here.
        MyBase.SetDocumentNumber(num_doc, cve_enc)

        Try
            setDateinTextbox()
        Catch ex As Exception
            MessageBox.Show(String.Format("SetDocumentNumber: {0}", ex.Message))
        End Try
    End Sub
    Public Overrides Sub ClearControl()
        MyBase.ClearControl()
        If m_objField IsNot Nothing Then
            With m_objField
                dtpField.Enabled = Not (.Read_Only)
                ' Only date fields get their default again on clear. Time fields keep the picker
                ' value they have.
                If Not (.HourType) Then
                    InitDefaultValue(.DefaultValue)
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Returns -1 for text that is not a date, or if an exception occurs. Empty text, or a missing
    ''' field definition, reaches the end with no Return and gives the Integer default of 0. For
    ''' example, "14:30" in a time field parses to today at 14:30 and is shown again as the
    ''' culture's short time, such as "2:30 PM" under en-US.
    ''' </summary>
    Private Function setDateinTextbox() As Integer
        Try
            If txtField.Text.Trim <> String.Empty Then
                If m_objField IsNot Nothing Then
                    If IsDate(txtField.Text.Trim) Then
                        'Need to recognize the date
                        If Not (m_objField.HourType) Then
                            dtpField.Value = Date.Parse(txtField.Text)
                            ' The "d" format applies the application culture's short-date pattern,
                            ' so the shown text is normalised whatever form was typed.
                            txtField.Text = CDate(txtField.Text).ToString("d", System.Windows.Forms.Application.CurrentCulture)
                        Else
                            dtpField.Value = Date.Parse(txtField.Text)
                            txtField.Text = CDate(txtField.Text).ToShortTimeString
                        End If
                    Else
                        'Not a valid date
                        ErrorProvider1.SetError(Me, "Debe teclear una fecha válida")
                        ' Copies the message onto the textbox's own ErrorText as well, so the
                        ' error shows in both places.
                        txtField.ErrorText = ErrorProvider1.GetError(Me)
                        Return -1
                    End If
                End If
            End If

        Catch ex As Exception
            Return -1
        End Try
    End Function
#End Region

#Region "InitDefaultValue Functions"
    Public Overrides Sub InitDefaultValue(ByVal argParametros As String)
        MyBase.InitDefaultValue(argParametros)
        Try

            ' Clears the textbox Tag before each reload of defaults.
            txtField.Tag = Nothing
            If m_objField IsNot Nothing Then
                With m_objField
                    ' Only fields of type "FECHA" treat a "HOY" default (any case) as the current
                    ' date or time. Every other default is copied as it is.
                    If .FieldType.Trim.ToUpper = "FECHA" AndAlso .DefaultValue.Trim.ToUpper = "HOY" Then
                        If .HourType = True Then
                            txtField.Text = Now().ToShortTimeString
                        Else
                            txtField.Text = Now().ToShortDateString
                        End If
                    Else
                        txtField.Text = .DefaultValue
                    End If
                    ' A parameter is used only when the string contains "&" followed by this
                    ' control's name and "=", compared in upper case, for example "&FECHAINI=".
                    If argParametros IsNot Nothing AndAlso argParametros.Trim <> String.Empty AndAlso InStr(argParametros.Trim.ToUpper, "&" & Me.Name.Trim.ToUpper & "=") > 0 Then
                        Dim strParamValue As String = GetParameterValue(argParametros)
                        If strParamValue.Trim <> String.Empty Then
                            If .HourType = True Then
                                ' A time-only parameter such as "08:15" gets today's short date in
                                ' front, so it parses as today at 08:15. An unparsable value
                                ' leaves the default text in place.
                                If IsDate((Now().ToShortDateString & " " & strParamValue.Trim)) Then
                                    'Need to create the date
                                    dtpField.Value = CDate(Now.ToShortDateString & " " & strParamValue.Trim)
                                    ' If the ValueChanged handler ran on the assignment above, its
                                    ' formatted text is replaced here by the raw parameter string.
                                    txtField.Text = strParamValue.Trim
                                End If
                            Else
                                If IsDate((strParamValue.Trim)) Then
                                    'Need to create the date
                                    dtpField.Value = CDate(strParamValue.Trim)
                                    txtField.Text = strParamValue.Trim
                                End If
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_FECHA.InitDefaultValue(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Overrides Sub InitDefaultValue(ByVal ParameterValues As Hashtable)
        MyBase.InitDefaultValue(ParameterValues)
        Try

            txtField.Tag = Nothing
            If m_objField IsNot Nothing Then
                With m_objField
                    If .FieldType.Trim.ToUpper = "FECHA" AndAlso .DefaultValue.Trim.ToUpper = "HOY" Then
                        If .HourType = True Then
                            txtField.Text = Now().ToShortTimeString
                        Else
                            txtField.Text = Now().ToShortDateString
                        End If
                    Else
                        txtField.Text = .DefaultValue
                    End If
                    If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                        Dim objParamValue As Object = GetParameterValue(ParameterValues)
                        If objParamValue IsNot Nothing Then
                            ' The picker accepts any date-convertible value. The textbox gets it
                            ' as a short date or a short time, depending on HourType.
                            If IsDate(objParamValue) Then dtpField.Value = CDate(objParamValue)
                            If Not (.HourType) Then
                                If IsDate((objParamValue)) Then
                                    txtField.Text = CDate(objParamValue).ToShortDateString
                                End If
                            Else
                                If IsDate((objParamValue)) Then
                                    txtField.Text = CDate(objParamValue).ToShortTimeString
                                End If
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_FECHA.InitDefaultValue(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
End Namespace
