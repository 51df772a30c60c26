' Exposes a client id, several lookup DataTables and a list of additional-info records as plain
' field-backed properties, and runs one-time form setup on the first activation. That setup locks
' some editors for users whose level is not 1 and loads the CRM, eBook and Welravia configuration
' objects. It then calls BindControls and CreateAdditionalInfoTabs, in that order. The bStart and
' bEnableEvents flags, shared with the rest of the class, keep the setup from running again or
' triggering event handlers while it works.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia

Partial Public Class xCRC150410

    Public Property ClientId() As Integer
        Get
            Return m_ClientId
        End Get
        Set(ByVal value As Integer)
            m_ClientId = value
        End Set
    End Property

    Public Property dtCoreBusiness() As DataTable
        Get
            Return m_dtCoreBusiness
        End Get
        Set(ByVal value As DataTable)
            m_dtCoreBusiness = value
        End Set
    End Property

    Public Property dtCountry() As DataTable
        Get
            Return m_dtCountry
        End Get
        Set(ByVal value As DataTable)
            m_dtCountry = value
        End Set
    End Property

    Public Property dtState() As DataTable
        Get
            Return m_dtState
        End Get
        Set(ByVal value As DataTable)
            m_dtState = value
        End Set
    End Property

    Public Property dtExecutives() As DataTable
        Get
            Return m_dtExecutives
        End Get
        Set(ByVal value As DataTable)
            m_dtExecutives = value
        End Set
    End Property

    Public Property dtMarketSegment() As DataTable
        Get
            Return m_dtMarketSegment
        End Get
        Set(ByVal value As DataTable)
            m_dtMarketSegment = value
        End Set
    End Property

    Public Property dtStatus As DataTable
        Get
            Return m_dtStatus
        End Get
        Set(value As DataTable)
            m_dtStatus = value
        End Set
    End Property

    Public Property AdditionalBooks() As List(Of CLS_CustomerAdditionalInfo)
        Get
            Return m_AdditionalBooks
        End Get
        Set(ByVal value As List(Of CLS_CustomerAdditionalInfo))
            m_AdditionalBooks = value
        End Set
    End Property

    Private Sub ClientEditForm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' bStart is cleared before any work, so the setup runs only on the first activation, even
        ' if it throws partway through.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Event handlers that check bEnableEvents are suppressed while controls are
                    ' set up; the Finally block turns them back on even after an exception.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    StatusMinetraXtraStatusBar.FormName = MyBase.Name
                    Me.Text = My.Resources.AssemblyName

                    If gUsuario IsNot Nothing Then 'Se permite visualizar los datos básicos de la empresa, más no la edición
                        ' When gUsuario is Nothing, no editor is locked. At any level other than
                        ' 1, only items whose control is exactly a LookUpEdit or TextEdit become
                        ' read-only, because the check compares exact types and so skips
                        ' subclasses.
                        If gUsuario.Nivel <> 1 Then
                            For Each ctrl As DevExpress.XtraLayout.LayoutControlItem In StatsLayoutControlGroup.Items
                                If GetType(DevExpress.XtraEditors.LookUpEdit).Equals(ctrl.Control.GetType) OrElse GetType(DevExpress.XtraEditors.TextEdit).Equals(ctrl.Control.GetType) Then
                                    ' Casting to Object makes the Properties access late-bound, so
                                    ' it works for both editor types without a separate cast for
                                    ' each.
                                    CType(ctrl.Control, Object).Properties.ReadOnly = True
                                End If
                            Next
                        End If
                    End If

                    CRMGeneralConfig = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()

                    RPGeneralConfig = New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("CRM_GeneralConfig")
                    If RPGeneralConfig IsNot Nothing AndAlso RPGeneralConfig.HeaderTable IsNot Nothing AndAlso RPGeneralConfig.HeaderTable.Rows.Count > 0 Then
                    End If
                    Dim CCBBL = New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
                    WelraviaGeneralConfig = CCBBL.GetConfig()

                    ' Binding happens only after the three configuration objects above have been
                    ' assigned.
                    BindControls()

                    CreateAdditionalInfoTabs()
                Catch ex As Exception
                    ' The error is reported with the handler name as a prefix, and setup is not
                    ' retried on later activations.
                    MessageBox.Show(String.Format("ClientEditForm_Activated: {0}", ex.Message))
                Finally
                    ' The status message and cursor are reset whether setup succeeded or failed.
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

End Class
