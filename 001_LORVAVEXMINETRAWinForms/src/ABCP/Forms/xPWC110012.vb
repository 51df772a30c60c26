' A WinForms dialog that edits the permission flags of one role for one system and writes each
' change straight into the objects the caller passed in. Loading builds 100 numbered checkboxes
' over five tabs, enables and labels those the system defines, and ticks the ones already granted.
' Optional item permits are grouped by page name into further tabs. Load_checks must run before
' Show_permisos_ and Show_user_permisos_, because both index PermsCheckList by permit number.
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Namespace ABCP.Forms
Public Class xPWC110012
#Region "Declaration seccion"
    ''' <summary>
    ''' The id of the system whose permission list is loaded into the checkboxes.
    ''' </summary>
    Private m_IDSIST As Integer
    Private m_PERMISOS As CLS_PERMISOS
    Private m_PERMISOS_ITEMS As CLS_ITEM_PERMITS
#End Region
    ''' <summary>
    ''' The constructor assigns IDSIST to the Sistema property of the passed object, so the caller's
    ''' object is changed as well. This overload has no item permits, so no extra tabs are built.
    ''' </summary>
    Public Sub New(ByVal IDSIST As Integer, ByVal mPERMITS As CLS_PERMISOS)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        m_IDSIST = IDSIST
        m_PERMISOS = mPERMITS
        m_PERMISOS.Sistema = IDSIST
        m_PERMISOS_ITEMS = Nothing
    End Sub

    ''' <summary>
    ''' This overload also takes item permits; a Nothing or empty list builds no extra tabs.
    ''' </summary>
    Public Sub New(ByVal IDSIST As Integer, ByVal mPERMITS As CLS_PERMISOS, ByVal mPERMISOS_ITEMS As CLS_ITEM_PERMITS)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        m_IDSIST = IDSIST
        m_PERMISOS = mPERMITS
        m_PERMISOS.Sistema = IDSIST
        m_PERMISOS_ITEMS = mPERMISOS_ITEMS
    End Sub

    ''' <summary>
    ''' The bStart check lets the body run only once. Exceptions that Load_checks and
    ''' Load_extra_checks rethrow end up in the Catch here; a failure in one step skips the steps
    ''' after it.
    ''' </summary>
    Private Sub xPWC110011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = MyBase.Name

                Try
                    '
                    'Cargar las opciones de permisos
                    Call Load_checks()
                    Call Load_extra_checks()
                    '
                    'Cargar los permisos que se tiene en el sistema
                    Call Show_permisos_(m_IDSIST)
                    '
                    'Muestra los permisos que el rol que el usuario selecciono
                    Call Show_user_permisos_()

                Catch ex As Exception
                    MessageBox.Show($"xPWC110011_Load: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    SetProgramMessage("")

                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub PC110010_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Call FUNCIONES.Teclas_(Me.ActiveControl, e, [GLOBAL].gUsuario)
    End Sub

    ''' <summary>
    ''' Checkbox handlers have already written every edit into m_PERMISOS and the item infos, so the
    ''' caller's objects hold them whichever result is returned.
    ''' </summary>
    Private Sub AceptarSimpleButton_Click(sender As Object, e As EventArgs) Handles AceptarSimpleButton.Click
        Me.DialogResult = DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub CancelarSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelarSimpleButton.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub SeleccionarSimpleButton_Click(sender As Object, e As EventArgs) Handles SeleccionarSimpleButton.Click
        Call Set_check_(True)
    End Sub

    Private Sub DeseleccionarSimpleButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarSimpleButton.Click
        Call Set_check_(False)
    End Sub

    ''' <summary>
    ''' Tag holds the permit number as an Integer (0 to 99). The number becomes the index into
    ''' m_PERMISOS's default property.
    ''' </summary>
    Private Sub CheckEdit_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim chk_edit As CheckEdit = CType(sender, CheckEdit)
            Dim nID As Integer = CInt(chk_edit.Tag)

            m_PERMISOS(nID) = chk_edit.Checked

        Catch ex As Exception
            MessageBox.Show($"Error 403: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ExtraCheckEdit_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim chk_edit As CheckEdit = CType(sender, CheckEdit)
            ' TryCast yields Nothing for any other Tag type, and such a box is ignored.
            Dim mPERMISO_ITEM_INFO As CLS_ITEM_PERMITS.CLS_ITEM_INFO = TryCast(chk_edit.Tag, CLS_ITEM_PERMITS.CLS_ITEM_INFO)

            If mPERMISO_ITEM_INFO IsNot Nothing Then
                mPERMISO_ITEM_INFO.Permit = chk_edit.Checked
            End If
        Catch ex As Exception
            MessageBox.Show($"Error 403: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#Region "Permisos developer"
    ''' <summary>
    ''' Boxes are added in permit order, so a box's position in this list equals its permit number.
    ''' </summary>
    Private PermsCheckList As New List(Of CheckEdit)

    ''' <summary>
    ''' Creates 5 tabs of 20 disabled placeholder boxes, numbered 0 to 99. In each tab the first 10
    ''' boxes form one column at x=5 and the next 10 form a second column at x=205, with rows 23
    ''' pixels apart. For example, the 14th box of tab 2 (j_=13) gets permit 33 and is placed at
    ''' (205, 74).
    ''' </summary>
    Private Sub Load_checks()
        Try
            Dim nIdPermit As Integer = 0
            Dim xTabs_ As New List(Of DevExpress.XtraTab.XtraTabPage)

            Dim ni_ As Integer = 200
            Dim ne_ As Integer = 23
            Dim nx_ As Integer = 1

            Do While nx_ <= 5
                Dim mChecks As New List(Of CheckEdit)

                Dim j_ As Integer = 0

                Do While j_ < (5 * 4)
                    Dim mCheck_ As CheckEdit = New CheckEdit

                    mCheck_.Text = $"PERMISO NO HABILITADO {nIdPermit}"
                    mCheck_.Tag = nIdPermit
                    mCheck_.Enabled = False
                    mCheck_.Size = New Size(200, ne_)

                    If j_ < 10 Then
                        mCheck_.Location = New Point(5, 5 + (j_ * ne_))
                    Else
                        mCheck_.Location = New Point(5 + ni_, 5 + ((j_ - 10) * ne_))
                    End If

                    AddHandler mCheck_.CheckedChanged, AddressOf CheckEdit_CheckedChanged

                    PermsCheckList.Add(mCheck_)

                    nIdPermit += 1
                    mChecks.Add(mCheck_)

                    j_ += 1
                Loop
                ' Crear una nueva página de pestaña
                Dim mTabPage_ As New DevExpress.XtraTab.XtraTabPage()
                mTabPage_.Name = $"PERMISOS{nx_}"
                mTabPage_.Text = $"Permisos {nx_}"

                ' Agregar los checks a la página de pestaña
                mTabPage_.Controls.AddRange(mChecks.ToArray)
                ' Agregar la página de pestaña a la lista
                xTabs_.Add(mTabPage_)

                nx_ += 1
            Loop

            ' The five pages are appended after any tabs already in the control.
            XtraTabControl1.TabPages.AddRange(xTabs_.ToArray)

        Catch ex As Exception
            ' The error is rethrown with the method name in front and shown by the Load handler.
            Throw New Exception($"Load_checks: {ex.Message}")
        End Try
    End Sub

    Private ExtraPermsCheckList As New List(Of CheckEdit)

    ''' <summary>
    ''' Items with a blank page name are moved to "Otros permisos", and the item itself is changed.
    ''' Other names are trimmed and compared without regard to case, and the first spelling seen
    ''' becomes the tab title.
    ''' </summary>
    Private Sub Load_extra_checks()
        Try
            If m_PERMISOS_ITEMS IsNot Nothing AndAlso m_PERMISOS_ITEMS.Items IsNot Nothing AndAlso m_PERMISOS_ITEMS.Items.Count > 0 Then
                Dim xPageNames As New List(Of String)
                For Each item_info In m_PERMISOS_ITEMS.Items
                    If String.IsNullOrWhiteSpace(item_info.PageName) Then
                        If Not xPageNames.Contains("Otros permisos") Then
                            xPageNames.Add("Otros permisos")
                        End If
                        item_info.PageName = "Otros permisos"
                    Else
                        If xPageNames.Find(Function(x) x.Equals(item_info.PageName.Trim, StringComparison.OrdinalIgnoreCase)) Is Nothing Then
                            xPageNames.Add(item_info.PageName.Trim)
                        End If
                    End If
                Next

                Dim ni_ As Integer = 200
                Dim ne_ As Integer = 23

                Dim xTabs_ As New List(Of DevExpress.XtraTab.XtraTabPage)

                For Each xPageName In xPageNames
                    Dim nFields_ As List(Of CLS_ITEM_PERMITS.CLS_ITEM_INFO) = m_PERMISOS_ITEMS.Items.FindAll(Function(x) x.PageName.Trim.Equals(xPageName, StringComparison.OrdinalIgnoreCase))
                    ' Sets how many rows the first column holds. The division gives a Double, and
                    ' CInt rounds half to even. With 25 items: 12.5 becomes 12, so 12 go left and
                    ' 13 go right. With 7 items the minimum of 10 keeps every box in one column.
                    Dim Count_ As Integer = CInt(Math.Max(nFields_.Count / 2, 10))
                    Dim mExtraPermsCheckList As New List(Of CheckEdit)
                    For nx_ As Integer = 0 To nFields_.Count - 1
                        Dim info As CLS_ITEM_PERMITS.CLS_ITEM_INFO = nFields_(nx_)
                        Dim mCheck_ As CheckEdit = New CheckEdit

                        mCheck_.Text = info.Description
                        mCheck_.Tag = info
                        mCheck_.Enabled = True
                        ' Checked is set before AddHandler, so setting the initial value does not
                        ' call ExtraCheckEdit_CheckedChanged.
                        mCheck_.Checked = info.Permit
                        mCheck_.Size = New Size(200, ne_)

                        If nx_ < Count_ Then
                            mCheck_.Location = New Point(5, 5 + (nx_ * ne_))
                        Else
                            mCheck_.Location = New Point(5 + ni_, 5 + ((nx_ - Count_) * ne_))
                        End If

                        AddHandler mCheck_.CheckedChanged, AddressOf ExtraCheckEdit_CheckedChanged

                        ExtraPermsCheckList.Add(mCheck_)
                        mExtraPermsCheckList.Add(mCheck_)
                    Next

                    ' Crear una nueva página de pestaña
                    Dim newTabPage As New DevExpress.XtraTab.XtraTabPage()
                    newTabPage.Name = $"PERMISOS{xPageName}"
                    newTabPage.Text = xPageName

                    ' Agregar los checks a la página de pestaña
                    newTabPage.Controls.AddRange(mExtraPermsCheckList.ToArray())
                    ' Agregar la página de pestaña a la lista
                    xTabs_.Add(newTabPage)
                Next

                XtraTabControl1.TabPages.AddRange(xTabs_.ToArray)
            End If

        Catch ex As Exception
            Throw New Exception($"Load_extra_checks: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' A disabled, unchecked placeholder is left as is. A disabled box that is checked, which can
    ''' happen for a granted permit the system does not define, is still changed, so deselecting
    ''' clears that grant too.
    ''' </summary>
    Private Sub Set_check_(value As Boolean)
        For Each chk_edit In PermsCheckList
            If chk_edit.Enabled OrElse chk_edit.Checked Then
                chk_edit.Checked = value
            End If
        Next

        For Each chk_edit In ExtraPermsCheckList
            If chk_edit.Enabled OrElse chk_edit.Checked Then
                chk_edit.Checked = value
            End If
        Next
    End Sub

    ''' <summary>
    ''' The PERMISO column must hold a value from 0 to 99, because it indexes PermsCheckList. A
    ''' value outside that range raises an error that stops the remaining rows and appears as Error
    ''' 401.
    ''' </summary>
    Private Sub Show_permisos_(nID As Integer)
        Try
            Dim mTable__ As DataTable = CLS_PERMISOS.GetAllPermisosBySystem_(nID)

            If mTable__ IsNot Nothing Then
                For Each mRow As DataRow In mTable__.Rows
                    Dim nPermits As Integer = mRow("PERMISO")
                    Dim chk_edit As CheckEdit = PermsCheckList(nPermits)

                    chk_edit.Text = mRow("DESPERMIT")
                    chk_edit.Tag = nPermits
                    chk_edit.Enabled = True
                Next
            End If
        Catch ex As Exception
            MessageBox.Show($"Error 401: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Loops over the same 0 to 99 range as the boxes and only checks granted permits; others stay
    ''' unchecked. Each assignment calls CheckEdit_CheckedChanged, which writes the same True back.
    ''' A granted permit whose box was not enabled shows as checked but disabled.
    ''' </summary>
    Private Sub Show_user_permisos_()
        Try
            If m_PERMISOS IsNot Nothing Then
                For nPERMIT As Integer = 0 To 99
                    If m_PERMISOS(nPERMIT) = True Then
                        Dim chk_edit As CheckEdit = PermsCheckList(nPERMIT)
                        chk_edit.Checked = m_PERMISOS(nPERMIT)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show($"Error 404: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

End Class
End Namespace
