' Turns a menu option key into the window it opens, and offers a shared entry point for editing a
' single client. PerformOption trims and upper-cases the key held by the base class, then calls
' one private launcher per key. Most launchers follow one pattern: build a form, optionally give
' it a book id or other input, then show it. When ParentForm is set, the form is shown as an MDI
' child of it; otherwise it is shown as a modal dialog. Each launcher wraps its work in Try/Catch
' and reports errors in a message box prefixed with a label, so errors do not reach the menu
' caller. PerformClientEditForm is Shared and picks among several edit forms by the configured
' license code.
Namespace CRM
''' <summary>
''' Relies on m_OptionKeys, ParameterList and ParentForm, which this class does not declare and
''' which it reaches through the inherited BaseMenuOptions.
''' </summary>
Public Class MenuOptions
    Inherits LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions

    ''' <summary>
    ''' Backing store for the public ClientId property.
    ''' </summary>
    Private m_ClientId As Integer

    ''' <summary>
    ''' The key string goes to the base constructor; PerformOption later reads it back as
    ''' m_OptionKeys.
    ''' </summary>
    Public Sub New(MenuOptionKeys As String)
        MyBase.New(MenuOptionKeys)
    End Sub

    ''' <summary>
    ''' Runs the action for the key given at construction; it can be called again on the same
    ''' instance, and each call opens a new form.
    ''' </summary>
    Public Overrides Sub PerformOption()
        ' Trim and ToUpper make matching ignore case and surrounding spaces, so " aax " selects
        ' "AAX". This Select is not inside a Try, so an error in the key itself or in reading
        ' ParameterList propagates to the caller.
        Select Case m_OptionKeys.Trim.ToUpper
            Case "AA"
                'CAMBIADO PARA GENERALIZAR LA OPCION DE MENÚ PARAMETRIZANDO EL BOOK PARA MULTITENANT
                PerformClientConfigurationManager()

            Case "AAX"
                ' Reads the first menu parameter as the tab configuration id and falls back to 0
                ' when the option was given no parameters, e.g. a parameter "3" becomes 3. CType
                ' throws on a value that cannot convert to Integer, outside any Try.
                Dim ConfigPestanas As Integer = 0
                If ParameterList.Count > 0 Then
                    ConfigPestanas = CType(ParameterList(0), Integer)
                End If
                Perform_ClientConfigurationManagerX(ConfigPestanas)

            Case "AAY"
                Perform_AdditionalsBookConfigurationForm()

            Case "AB"
                PerformClientTreeForm()
            Case "BA"
                PerformHotelConfigurationForm()

            Case "BB"
                PerformCoreBusinessConfigurationForm()

            Case "BC"
                PerformCountryConfigurationForm()
            Case "BD"
                PerformStateConfigurationForm()

            Case "BE"
                PerformGeneralConfigurationForm()

            Case "BF"
                PerformSalesOfficeForm()

            Case "BG"
                PerformCampainForm()

            Case "BH"
                PerformMarketSegmentConfigurationForm()

            Case "BI"
                PerformAdditionalBookConfigurationForm()

            Case "BJ"
                ClientSubsetForm()

            ' Select Case compares whole strings, so "BG1" and "BG" are separate options and
            ' neither catches the other.
            Case "BG1"
                PerformReportForm()

            Case "CA"
                PerformHotelConnectionForm()

            Case "CB"
                PerformLocalCompaniesForm()
            Case "CC"
                PerformCrmCheckaForm()
            Case "CD"
                PerformReplicaMasiva()
            Case "DA"
                PerformFrontGeneralConfigurationForm()
            Case "DB"
                PerformReplicationReportForm()
            Case "DC"
                PerformStatsReportForm()
            Case "DD"
                PerformTreeProductionReportForm()

            ' Any key not listed above, including an empty one after trimming, only shows this
            ' message and opens nothing.
            Case Else
                MessageBox.Show("La opción especificada no es una opción válida para el programa.")
        End Select
    End Sub

    ''' <summary>
    ''' Opens the client configuration form with no extra input.
    ''' </summary>
    Private Sub PerformClientConfigurationManager()
        Try
            Dim xForm As Form = Nothing

            'CAMBIADO PARA GENERALIZAR LA OPCION DE MENÚ PARAMETRIZANDO EL BOOK PARA MULTITENANT

            xForm = New Forms.xCRC100011
            With xForm
                ' With a parent, Show returns at once and the form lives inside the MDI container.
                ' Without one, ShowDialog blocks this method until the user closes the form.
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If

            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformClientConfigurationManager: {0}", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' The tab configuration id parsed in PerformOption is pushed into the form's embedded control
    ''' before the form is shown.
    ''' </summary>
    Private Sub Perform_ClientConfigurationManagerX(idConfigPestanas As Integer)
        Try
            ' Declared with the concrete form type rather than Form so that its
            ' CtrL_SeguimientoEmpresas1 member can be reached.
            Dim xForm As eBook.Forms.xEBC860010 = Nothing
            xForm = New eBook.Forms.xEBC860010
            ' Setting the value before Show or ShowDialog means it is already in place when the
            ' form loads.
            xForm.CtrL_SeguimientoEmpresas1.idConfigIntegrador = idConfigPestanas
            With xForm
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If

            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("Perform_ClientConfigurationManagerX: {0}", ex.Message))
        End Try

    End Sub
    Private Sub Perform_AdditionalsBookConfigurationForm()
        Try
            Dim xForm As Form = Nothing
            xForm = New eBook.Forms.xEBC820010

            With xForm
                ' Forces a normal window state before the form is displayed, whatever state the
                ' form's own defaults would give.
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("Perform_AdditionalsBookConfigurationForm: {0}", ex.Message))
        End Try


    End Sub
    ''' <summary>
    ''' Opens the client tree form using the same parent-or-modal pattern.
    ''' </summary>
    Private Sub PerformClientTreeForm()
        Try
            Dim xForm As Form = Nothing
            xForm = New xCRC190010
            With xForm
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformClientTreeForm: {0}", ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Several launchers here reuse the generic book form xEBC110014 and differ only in the book
    ''' name resolved to BookId: CRM_Hotels, iCRM_CoreBusiness, iCRM_Segment, eCountry and eEstate.
    ''' </summary>
    Private Sub PerformHotelConfigurationForm()
        Try
            Dim xForm As New eBook.xEBC110014
            With xForm
                ' The book id is looked up by name each time the option runs. Unlike the general
                ' configuration launchers, this path does not check the id before assigning it.
                .BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("CRM_Hotels")
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformHotelConfigurationForm: {0}", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Opens the hotel connection form with no extra input.
    ''' </summary>
    Private Sub PerformHotelConnectionForm()
        Try
            Dim xForm As New xCRP110010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformHotelConnectionForm: {0}", ex.Message))
        End Try
    End Sub
    Private Sub PerformCoreBusinessConfigurationForm()
        Try
            Dim xForm As New eBook.xEBC110014
            With xForm
                ' Same generic book form as the hotel option, bound to the book named
                ' iCRM_CoreBusiness.
                .BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("iCRM_CoreBusiness")
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCoreBusinessConfigurationForm: {0}", ex.Message))
        End Try

    End Sub

    Private Sub PerformMarketSegmentConfigurationForm()
        Try
            Dim xForm As New eBook.xEBC110014
            With xForm
                ' Same generic book form, bound to the book named iCRM_Segment.
                .BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("iCRM_Segment")
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformMarketSegmentConfigurationForm: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Opens a dedicated form rather than the generic book form, even though the menu key is about
    ''' additional books.
    ''' </summary>
    Private Sub PerformAdditionalBookConfigurationForm()
        Try
            Dim xForm As New xCRC160010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformAdditionalBookConfigurationForm: {0}", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Opens the client subset form for key "BJ".
    ''' </summary>
    Private Sub ClientSubsetForm()
        Try
            Dim xForm As New xCRC220010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformAdditionalBookConfigurationForm: {0}", ex.Message))
        End Try
    End Sub

    Private Sub PerformCountryConfigurationForm()
        Try
            Dim xForm As New eBook.xEBC110014
            With xForm
                ' Same generic book form, bound to the book named eCountry.
                .BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("eCountry")
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCountryConfigurationForm: {0}", ex.Message))
        End Try

    End Sub
    Private Sub PerformStateConfigurationForm()
        Try
            Dim xForm As New eBook.xEBC110014
            With xForm
                ' Same generic book form, bound to the book named eEstate.
                .BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("eEstate")
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCountryConfigurationForm: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Opens the local companies form with no extra input.
    ''' </summary>
    Private Sub PerformLocalCompaniesForm()

        Try
            Dim xForm As New xCRMP100010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformLocalCompaniesForm: {0}", ex.Message))
        End Try

    End Sub
    Private Sub PerformCrmCheckaForm()
        Try
            ' Asks for confirmation first because the table structure check can take minutes;
            ' answering No leaves the method without doing anything.
            Dim xResult As DialogResult = MessageBox.Show("Con este proceso verificará la estructura de las tablas que usa CRM. El proceso puede tardar un par de minutos. ¿Confirma que desea ejecutar el proceso de verificación de tablas de CRM?", _
                                                "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If xResult = Windows.Forms.DialogResult.Yes Then
                ' One CLS_CRM instance both supplies the progress table and runs the check, so the
                ' progress form and the work share the same ProgressTable.
                Dim CLS_CRM = New CoreFoundation.CRM.BusinessLayer.CLS_CRM()
                ' Using disposes the progress form on every exit path, including when the check
                ' throws and control jumps to the Catch.
                Using ProgressBar As New xFrmProgress(CLS_CRM.ProgressTable)
                ProgressBar.Show()
                CLS_CRM.ExecuteAssemblyBookStructure()
                ' The success message appears while the progress form is still visible, and the
                ' form is hidden only after the user dismisses it. If the check throws, this
                ' message is skipped and the Catch reports the error instead.
                MessageBox.Show("Proceso de verificación terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ProgressBar.Hide()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCrmCheckaForm: {0}", ex.Message))
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Id Client
    ''' </summary>
    Public Property ClientId() As Integer
        Get
            Return m_ClientId
        End Get
        Set(ByVal Value As Integer)
            m_ClientId = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens the XCRC230010 form for key "CD" using the parent-or-modal pattern.
    ''' </summary>
    Private Sub PerformReplicaMasiva()

        Try
            Dim xForm As Form = Nothing
            xForm = New XCRC230010
            With xForm
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformClientConfigurationManager: {0}", ex.Message))
        End Try

    End Sub

    Private Sub PerformGeneralConfigurationForm()
        Try

            ' The configuration entity is loaded before the book form is built because its Id
            ' becomes the document the form opens. BusinessObject is typed Object, so .Id is
            ' resolved late at run time.
            Dim BusinessObject As Object = Nothing

            ' If GetEntityObject returns Nothing, or an object without Id, reading .Id below
            ' throws. The Catch then reports the error, and no form is shown.
            BusinessObject = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()

            Dim General_BookId As Integer

            General_BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("CRM_GeneralConfig")

            ' An id of zero or less is treated as book not found. For example, if GetId returns 0,
            ' only the message below is shown and no form is opened.
            If (General_BookId > 0) Then

                Dim xForm As New eBook.xEBC110014

                With xForm
                    .BookId = General_BookId
                    .WindowState = FormWindowState.Normal
                    .DocumentNumber = BusinessObject.Id
                    ' OnlyOneDocument is set together with DocumentNumber, so the book form opens
                    ' on the configuration record's Id.
                    .OnlyOneDocument = True

                    If Not (ParentForm Is Nothing) Then
                        .MdiParent = ParentForm
                        .Show()
                    Else
                        ' Only the modal path waits for the user, so only it can react to an OK
                        ' result. On the MDI path, Show returns at once and no reload happens.
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            BusinessObject = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()
                        End If
                    End If

                End With

            Else
                MessageBox.Show("No encontré el book de configuración general.")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformGeneralConfigurationForm: {0}", ex.Message))
        End Try
    End Sub

    Private Sub PerformSalesOfficeForm()
        Try

            Dim xForm As New xCRC110010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformSalesOfficeForm: {0}", ex.Message))
        End Try
    End Sub

    Private Sub PerformCampainForm()
        Try

            Dim xForm As New xCRC130010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCampainForm: {0}", ex.Message))
        End Try
    End Sub
    Private Sub PerformReportForm()

        Try

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformCampainReportForm: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors PerformGeneralConfigurationForm, but uses the Front configuration entity and the
    ''' book named iFrontGeneralConfig.
    ''' </summary>
    Private Sub PerformFrontGeneralConfigurationForm()
        Try

            Dim BusinessObject As Object = Nothing

            ' The Front entity must yield an Id, because .Id is read late-bound below, exactly as
            ' in the CRM general configuration path.
            BusinessObject = CoreFoundation.Front.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()

            Dim General_BookId As Integer

            General_BookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("iFrontGeneralConfig")

            ' As in the CRM variant, a book id of zero or less only produces the not-found
            ' message.
            If (General_BookId > 0) Then

                Dim xForm As New eBook.xEBC110014

                With xForm
                    .BookId = General_BookId
                    .WindowState = FormWindowState.Normal
                    .DocumentNumber = BusinessObject.Id
                    .OnlyOneDocument = True

                    If Not (ParentForm Is Nothing) Then
                        .MdiParent = ParentForm
                        .Show()
                    Else
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                        End If
                    End If

                End With

            Else
                MessageBox.Show("No encontré el book de configuración general.")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformFrontGeneralConfigurationForm: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The DA to DD keys open report and configuration forms that need no input before they are
    ''' shown.
    ''' </summary>
    Private Sub PerformReplicationReportForm()
        Try

            Dim xForm As New xCRR100010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformReplicationReportForm: {0}", ex.Message))
        End Try
    End Sub

    Private Sub PerformStatsReportForm()
        Try

            Dim xForm As New xCRR110010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformStatsReportForm: {0}", ex.Message))
        End Try
    End Sub

    Private Sub PerformTreeProductionReportForm()
        Try

            Dim xForm As New xCRR120010
            With xForm
                .WindowState = FormWindowState.Normal
                If Not (ParentForm Is Nothing) Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformTreeProductionReportForm: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Overload for callers without a search control. It delegates with Nothing, so the edit form
    ''' gets no lookup data from a search control.
    ''' </summary>
    Public Shared Function PerformClientEditForm(ByVal ClientId As Long) As DialogResult

        Return PerformClientEditForm(ClientId, Nothing)

    End Function

    ''' <summary>
    ''' Shared, so it can be called without a MenuOptions instance; it returns the DialogResult of
    ''' the modal edit form it opens.
    ''' </summary>
    Public Shared Function PerformClientEditForm(ByVal ClientId As Long, ByVal SearchControl As CompanySearchXtraUserControl) As DialogResult

        Try
            ' The license code is trimmed and upper-cased, and then chooses which edit form class
            ' opens. Any value not listed falls to Case Else.
            Select Case PROCNASA.[GLOBAL].CONFIG.LicenseCode.Trim.ToUpper
                ' This case compares text, so only the exact code "7" matches here, and "07" does
                ' not.
                Case Is = "7"
                    ' Using disposes the form after ShowDialog returns, even though the Return
                    ' sits inside the block.
                    Using xFees As New xCRC150510
                        xFees.ClientId = ClientId
                        Return xFees.ShowDialog
                    End Using
                ' These cases compare against numbers, so a numeric license code matches by value.
                ' For example, "0328" equals 328.
                Case Is = 178
                Case Is = 328
                    Using xFees As New xCRC150410
                        xFees.ClientId = ClientId
                        ' The lookup data is handed over only when a search control is supplied;
                        ' with Nothing, the form is left to obtain that data on its own.
                        If Not SearchControl Is Nothing Then
                            With SearchControl
                                xFees.dtCoreBusiness = .dtCoreBusiness
                                xFees.dtExecutives = .dtExecutives
                                xFees.dtCountry = .dtCountry
                                xFees.dtState = .dtState
                                xFees.dtMarketSegment = .dtMarketSegment
                                xFees.dtStatus = .dtStatus
                            End With
                        End If
                        Return xFees.ShowDialog
                    End Using
                Case Is = 21121
                    Using xFees As New xCRC150410
                        xFees.ClientId = ClientId
                        If Not SearchControl Is Nothing Then
                            With SearchControl
                                xFees.dtCoreBusiness = .dtCoreBusiness
                                xFees.dtExecutives = .dtExecutives
                                xFees.dtCountry = .dtCountry
                                xFees.dtState = .dtState
                                xFees.dtMarketSegment = .dtMarketSegment
                                xFees.dtStatus = .dtStatus
                            End With
                        End If
                        Return xFees.ShowDialog
                    End Using
                Case Else
                    ' The Case Else form takes the same ClientId and the same six lookup members
                    ' as the 328 and 21121 form.
                    Using xFees As New Forms.xCRC150011
                        xFees.ClientId = ClientId
                        If Not SearchControl Is Nothing Then
                            With SearchControl
                                xFees.dtCoreBusiness = .dtCoreBusiness
                                xFees.dtExecutives = .dtExecutives
                                xFees.dtCountry = .dtCountry
                                xFees.dtState = .dtState
                                xFees.dtMarketSegment = .dtMarketSegment
                                xFees.dtStatus = .dtStatus
                            End With
                        End If
                        Return xFees.ShowDialog
                    End Using
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformClientEditForm: {0}", ex.Message))
        End Try

    End Function
End Class
End Namespace
