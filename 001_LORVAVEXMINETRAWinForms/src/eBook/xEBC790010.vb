' Hosts the capture and editing of one accounting policy, identified by ConfigurationId and handed
' to the embedded HeaderDetail_Editor. On load it reads the policy configuration, takes the
' accounting system id from it and registers the current user as active on this capture. It then
' disables saving and deleting based on a permission flag, the accounting system's edit-lock flag
' or the project name. Saving runs from the toolbar button or F10. The shared bEnableEvents flag
' blocks re-entry during load and save, and together with lDetenerSalir it decides in FormClosing
' whether a close goes ahead. Closing the form removes the user's active entry.
Namespace eBook
Public Class xEBC790010
    Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.IPolicy
    ''' <summary>
    ''' FormClosing cancels a close only when this is True and bEnableEvents is False. It starts
    ''' True, and the Escape path sets it.
    ''' </summary>
    Public lDetenerSalir As Boolean = True
    Private SinfPermissions As LORVAVEX.EVRERA.Classes.CLS_PERMISOS
    ''' <summary>
    ''' Starts True and is changed only by LoadUserPermissions. When False, load disables Save and
    ''' Borrar.
    ''' </summary>
    Private PermisoModificarPoliza As Boolean = True
    Private m_ConfigurationId As Integer
    Private m_GrupoValue As Integer
    Private m_AccountingSystemId As Integer
    Public Property ConfigurationId As Integer
        Get
            Return m_ConfigurationId
        End Get
        Set(value As Integer)
            m_ConfigurationId = value
        End Set
    End Property
    Public Property GrupoValue As Integer
        Get
            Return m_GrupoValue
        End Get
        Set(value As Integer)
            m_GrupoValue = value
        End Set
    End Property
    Public Property AccountingSystemId As Integer
        Get
            Return m_AccountingSystemId
        End Get
        Set(value As Integer)
            m_AccountingSystemId = value
        End Set
    End Property
    Public Property ProjectName As String
    ''' <summary>
    ''' Toggles only the save button. The editor's delete, edit and borrar buttons are left as they
    ''' are.
    ''' </summary>
    Public Sub ChangePermissionPolice(Enabled As Boolean) Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.IPolicy.ChangePermissionPolice
        SaveBarButtonItem.Enabled = Enabled
    End Sub
    Private Sub xEBC790010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' bStart makes the body run only on the first Load.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                ProgramMessageBarStaticItem.Caption = "<F10> Grabar Póliza"
                Try
                    ' A non-positive id throws, which shows a message box. The Finally block still
                    ' restores the cursor and the flag.
                    If ConfigurationId > 0 Then
                        Dim bal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
                        Dim _entity As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo = bal.GetPolicyInfo(ConfigurationId)
                        ' Replaces any value assigned through AccountingSystemId before load.
                        m_AccountingSystemId = _entity.AccountingSystemId
                        ' Sets the flag only when the id is positive and never resets it to False.
                        If m_AccountingSystemId > 0 Then HeaderDetail_Editor.IsAccountingSystem = True
                        HeaderDetail_Editor.IdCaptura = ConfigurationId
                        HeaderDetail_Editor.GrupoValue = GrupoValue
                        ' Runs after the three assignments above, so they are in place when it
                        ' executes.
                        HeaderDetail_Editor.LoadControls()
                        ProgramMessageBarStaticItem.Caption = "<F10> Grabar Póliza"
                        SaveActualUser()
                        Dim Negocio1 As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
                        Dim Entidades1 As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo
                        Entidades1 = Negocio1.GetEntityObjects(m_AccountingSystemId)
                        ' With no accounting system record, neither the permission check nor the
                        ' lock check runs.
                        If Entidades1 IsNot Nothing Then
                            If PermisoModificarPoliza = False Then
                                SaveBarButtonItem.Enabled = False
                                HeaderDetail_Editor.btnBorrar.Enabled = False
                            End If
                            ' A lock value of "S" disables saving and deleting even when the user
                            ' has permission to modify.
                            If Entidades1.lBloquearEditarPolizas = "S" Then
                                SaveBarButtonItem.Enabled = False
                                HeaderDetail_Editor.btnBorrar.Enabled = False
                            End If
                        End If
                    Else
                        Throw New Exception("No se recibió el Id de Captura.")
                    End If
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(String.Format("xEBC790010_Load: {0}", ex.Message))
                Finally
                    ' Because this sits in Finally, the "InvertXML" lockdown applies even when
                    ' loading failed.
                    If ProjectName = "InvertXML" Then
                        SaveBarButtonItem.Enabled = False
                        HeaderDetail_Editor.btnBorrar.Enabled = False
                        HeaderDetail_Editor.btnDelete.Enabled = False
                        HeaderDetail_Editor.btnEdit.Enabled = False
                    End If
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub xEBC790010_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Negocio As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ActiveUsersBAL
        ' Removes the active-user entry by login alone, not by capture id.
        Negocio.Delete(PROCNASA.[GLOBAL].gUsuario.Login)
    End Sub
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' A positive accounting system id selects the SaveInfo overload that takes that
                ' id.
                If m_AccountingSystemId > 0 Then
                    HeaderDetail_Editor.SaveInfo(m_AccountingSystemId)
                Else
                    Call HeaderDetail_Editor.SaveInfo()
                End If
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Shows the editor's messages in the form's program message.
    ''' </summary>
    Private Sub HeaderDetail_Editor_My_Message(ByVal Sender As System.Object, ByVal e As PROCNASA.EventArguments.CLS_MessageEventArgs) Handles HeaderDetail_Editor.My_Message
        SetProgramMessage(e.Message)
    End Sub

    Private Sub xEBC790010_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F10 Then
            ' PerformClick goes through the same bEnableEvents guard as a mouse click.
            SaveBarButtonItem.PerformClick()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            HeaderDetail_Editor.CambiarMes()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Yes clears lDetenerSalir so the close goes ahead. No sets bEnableEvents False and
            ' lDetenerSalir True before Close, so FormClosing cancels it and turns events back on.
            If System.Windows.Forms.MessageBox.Show("¿Desea salir de la captura de esta Póliza, sin Grabar?", "", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                lDetenerSalir = False
                Me.Close()
            Else
                bEnableEvents = False
                lDetenerSalir = True
                Me.Close()
            End If
        End If

    End Sub

    Private Sub xEBC790010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other closes, such as the window's close button while bEnableEvents is True, proceed
        ' without a prompt.
        If bEnableEvents = False Then
            If lDetenerSalir Then
                bEnableEvents = True
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub SaveActualUser()
        Dim Entity As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ActiveUsersEntity
        Dim Negocio As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ActiveUsersBAL
        With Entity
            Dim ahora As Date = Now
            ' Drops sub-second precision, so 10:15:30.789 is stored as 10:15:30.
            .FechaDeInicio = New Date(ahora.Year, ahora.Month, ahora.Day, ahora.Hour, ahora.Minute, ahora.Second)
            .IdCaptura = ConfigurationId
            .Seccion = "Polizas"
            .UsuarioActivo = PROCNASA.[GLOBAL].gUsuario.Login
        End With
        Negocio.Save(Entity)
    End Sub
    Private Sub LoadUserPermissions()
        Try
            Dim sinfPermissionBall As New CoreFoundation.eBook.BusinessLayer.Sinf.CLS_PermissionBAL()
            SinfPermissions = sinfPermissionBall.GetUserPermissionsOverSinf()
            If SinfPermissions IsNot Nothing Then
                ' Takes the first entry of the permissions object as the modify-policy flag. A
                ' Nothing result keeps the True default.
                PermisoModificarPoliza = SinfPermissions(0)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("LoadUserPermissions: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
