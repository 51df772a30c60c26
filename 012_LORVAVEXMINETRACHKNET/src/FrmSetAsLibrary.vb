''' <summary>
''' A dialog that sets a project's library category, price, description and library name and comment
''' for one license. The caller fills the public fields before showing it. On load it copies them
''' into the text boxes, lists the categories other than the current one, and reads the library name
''' and comment from dtSeriales. Picking a category turns the price box on or off. Confirming
''' validates the form, then saves the chosen category's position in aCategory through
''' UpdateLibraryInfo.
''' </summary>
Public Class FrmSetAsLibrary
    Dim ds As New DataSet("DS")
    Dim connectionStringEBOOK As String
    Dim ProjectCode() As Integer
    ''' <summary>
    ''' The position in this array is the category code that gets saved; positions 1 and 2 need a
    ''' master license, while 0, 3 and 4 carry no price.
    ''' </summary>
    Dim aCategory() As String = New String() {"No es Biblioteca", "Biblioteca Minetra", "Biblioteca Certificada", "Biblioteca Publica", "Biblioteca Privada"}
    Public projectName As String
    Public currentCategory As String
    Public defaultDescription As String
    Public defaultPrice As String
    Public projectId As String
    Public licenseId As String

    Private Sub btncancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
        Me.Dispose()
    End Sub
    Private Sub FrmConfiguraciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub
    Private Sub FrmSetAsLibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        txtProjectName.Text = projectName
        txtOldCategory.Text = currentCategory
        txtDescription.Text = defaultDescription
        txtPrice.Text = defaultPrice

        For i = 0 To aCategory.Length - 1
            If (UCase(currentCategory) <> UCase(aCategory(i))) Then
                ' When there is no current category, position 0 is skipped as well, so the list
                ' starts at "Biblioteca Minetra".
                If Not (currentCategory.Length = 0 And i = 0) Then cmbCategory.Items.Add(aCategory(i))
            End If
        Next
        ' Setting index 0 raises SelectedValueChanged, so the price box is enabled or disabled
        ' before the user does anything.
        cmbCategory.SelectedIndex = 0
        getlibraryinfo()
    End Sub
    Private Sub btnseleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnseleccionar.Click
        Dim sValue As String = ""
        If validateFormFields(sValue) Then setAsLibrary(sValue)
    End Sub
    Private Sub setAsLibrary(ByVal svalue As String)
        Dim i As Integer
        ' Stays "0" if no entry matches; picking "Biblioteca Publica", for example, sends "3".
        Dim seleccion As String = "0"

        For i = 0 To aCategory.Length - 1
            If (UCase(cmbCategory.SelectedItem.ToString()) = UCase(aCategory(i))) Then
                seleccion = CStr(i)
                Exit For
            End If
        Next
        ' If the update returns False, nothing is shown and the dialog stays open.
        If Not PROCNASA.Classes.CLS_LIC_LOCAL.UpdateLibraryInfo([GLOBAL].gCONFIG, projectId, seleccion, txtDescription.Text.Trim, txtPrice.Text.Trim, licenseId, txtLibName.Text.Trim, txtLibDesc.Text.Trim) Then

        Else
            MessageBox.Show("Informacion grabada correctamente", "Aviso")
            Me.Dispose()
        End If
    End Sub
    Private Function validateFormFields(ByRef sValue As String) As Boolean
        Dim value As Double
        ' When the price box is disabled, sValue stays "0.00"; an entered 1234.5 becomes
        ' "1,234.50".
        sValue = Format(0.0, "###,##0.00")
        If txtPrice.Enabled = True Then
            Try
                ' CDbl parses with the current culture, and a failure resets the box to "0.00".
                value = CDbl(txtPrice.Text)
            Catch ex As Exception
                MessageBox.Show("El valor de Precio es invalido. Por favor revise", "Aviso")
                txtPrice.Text = "0.00"
                txtPrice.Focus()
                Return False
            End Try
            sValue = Format(value, "###,##0.00")
        End If

        Dim value2 As String = cmbCategory.SelectedItem.ToString()
        If (UCase(value2) = UCase(aCategory(1)) Or UCase(value2) = UCase(aCategory(2))) Then
            ' Categories at positions 1 and 2 are refused unless isMasterLicense is nonzero.
            If [GLOBAL].isMasterLicense = 0 Then
                MessageBox.Show("Para marcar proyectos como Bibliotecas Minetra o Certificadas su licencia debe ser 'Maestra'", "Aviso")
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub cmbCategory_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCategory.SelectedValueChanged
        Dim value2 As String = cmbCategory.SelectedItem.ToString()
        If UCase(value2) = UCase(aCategory(0)) Or UCase(value2) = UCase(aCategory(3)) Or UCase(value2) = UCase(aCategory(4)) Then
            txtPrice.Text = "0.00"
            txtPrice.Enabled = False
            lblPrice.Enabled = False
        Else
            txtPrice.Enabled = True
            lblPrice.Enabled = True
        End If

    End Sub

    Private Sub getlibraryinfo()
        Dim _id As Long
        ' A licenseId that is not numeric leaves the library name and comment empty, and only the
        ' parsed number goes into the SQL.
        If Not Long.TryParse(licenseId, _id) Then Exit Sub
        Dim _sql As String = "select * from dtSeriales where id=" & _id
        Dim _dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(_sql, [GLOBAL].gCONFIG.CONN_STRING_LICENSE)
        If _dt Is Nothing Then Exit Sub
        ' With no matching row, the two library boxes keep whatever they already hold.
        If _dt.Rows.Count = 0 Then Exit Sub

        txtLibName.Text = _dt.Rows(0)("NOMBRE_BIB").ToString().Trim()
        txtLibDesc.Text = _dt.Rows(0)("COMENTARIO").ToString().Trim()
    End Sub
End Class
