Imports DevExpress.XtraBars
Imports System.Linq
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Text
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Nodes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Funciones

Public Class CTRL_Organigrama

    'Declaración de Objetos Internos
    Private TreeBook As CLS_BookInfo

    ''' <summary>
    ''' This is created only in LoadControl when TreeStructCfg is set. GetTreeStructData and Save
    ''' need it.
    ''' </summary>
    Dim m_TreeCfgBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
    Private IsGridExpanded As Boolean = False

    Dim FocusedNode As TreeListNode
    Dim FocusedNodeIndex As Integer = 0

    Dim bStart As Boolean = True
    Private bEnableEvents As Boolean = True

#Region "Declaración de Propiedades"
    ''' <summary>
    ''' Configuracion del módulo de Eventos.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_TreeStructCfg As CLS_BookTreeStructCfgInfo
    ''' <summary>
    ''' This must be assigned before LoadControl, which reads AllowDelete from it before its own
    ''' Nothing check.
    ''' </summary>
    Public Property TreeStructCfg() As CLS_BookTreeStructCfgInfo
        Get
            Return m_TreeStructCfg
        End Get
        Set(ByVal value As CLS_BookTreeStructCfgInfo)
            m_TreeStructCfg = value
        End Set
    End Property

    ''' <summary>
    ''' Mensajes del módulo. 
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ProgramMessageBarStaticItem As BarStaticItem
    Public Property ProgramMessageBarStaticItem() As BarStaticItem
        Get
            Return m_ProgramMessageBarStaticItem
        End Get
        Set(ByVal value As BarStaticItem)
            m_ProgramMessageBarStaticItem = value
        End Set
    End Property

    ''' <summary>
    ''' Variales para las propiedades a implementar en los botones
    ''' pertenecientes a la Bandas del Módulo.
    ''' </summary>
    ''' <remarks>La propiedad de estas variables se debe reflejar en todos los módulos que
    ''' la implementan</remarks>

    Private m_DeleteBarButtonItem
    ''' <summary>
    ''' These band properties are untyped, so the host may pass a BarButtonItem or another control.
    ''' LoadControl and IsTheButtonActive switch on BarButtonItem, and any other object must expose
    ''' a writable Visible property, which is reached through late binding.
    ''' </summary>
    Public Property DeleteBarButtonItem()
        Get
            Return m_DeleteBarButtonItem
        End Get
        Set(ByVal value)
            m_DeleteBarButtonItem = value
        End Set
    End Property

    Private m_PrintPreviewBarButtonItem
    Public Property PrintPreviewBarButtonItem()
        Get
            Return m_PrintPreviewBarButtonItem
        End Get
        Set(ByVal value)
            m_PrintPreviewBarButtonItem = value
        End Set
    End Property

    Private m_ExportExcelBarButtonItem
    Public Property ExportExcelBarButtonItem()
        Get
            Return m_ExportExcelBarButtonItem
        End Get
        Set(ByVal value)
            m_ExportExcelBarButtonItem = value
        End Set
    End Property

    Private m_AddNewBarButtonItem
    Public Property AddNewBarButtonItem()
        Get
            Return m_AddNewBarButtonItem
        End Get
        Set(ByVal value)
            m_AddNewBarButtonItem = value
        End Set
    End Property

    Private m_EditBarButtonItem
    Public Property EditBarButtonItem()
        Get
            Return m_EditBarButtonItem
        End Get
        Set(ByVal value)
            m_EditBarButtonItem = value
        End Set
    End Property

    Private m_LockBarButtonItem
    Public Property LockBarButtonItem()
        Get
            Return m_LockBarButtonItem
        End Get
        Set(ByVal value)
            m_LockBarButtonItem = value
        End Set
    End Property

    Private m_UnLockBarButtonItem
    Public Property UnLockBarButtonItem()
        Get
            Return m_UnLockBarButtonItem
        End Get
        Set(ByVal value)
            m_UnLockBarButtonItem = value
        End Set
    End Property

    Private m_SaveBarButtonItem
    Public Property SaveBarButtonItem()
        Get
            Return m_SaveBarButtonItem
        End Get
        Set(ByVal value)
            m_SaveBarButtonItem = value
        End Set
    End Property

    'Declaración de Grupos.
    Private m_ABCRibbonPageGroup As RibbonPageGroup
    Public Property ABCRibbonPageGroup() As RibbonPageGroup
        Get
            Return m_ABCRibbonPageGroup
        End Get
        Set(ByVal value As RibbonPageGroup)
            m_ABCRibbonPageGroup = value
        End Set
    End Property

    Private m_ProcessRibbonPageGroup As RibbonPageGroup
    Public Property ProcessRibbonPageGroup() As RibbonPageGroup
        Get
            Return m_ProcessRibbonPageGroup
        End Get
        Set(ByVal value As RibbonPageGroup)
            m_ProcessRibbonPageGroup = value
        End Set
    End Property

    Private m_LargeImageCollection As DevExpress.Utils.ImageCollection
    Public Property LargeImageCollection() As DevExpress.Utils.ImageCollection
        Get
            Return m_LargeImageCollection
        End Get
        Set(ByVal value As DevExpress.Utils.ImageCollection)
            m_LargeImageCollection = value
        End Set
    End Property
#End Region

#Region "Operaciones con Datos"
    ''' <summary>
    ''' Inicializa el módulo, obteniendo las siguientes propiedades.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadControl()
        'Cambia el cursor 
        Me.Cursor = Cursors.WaitCursor

        ' The order matters. The placeholders from LoadAdditionalInformation must exist before any
        ' button is touched, TreeBook must be loaded before LoadStaticFilters reads its
        ' TemplateId, and Me.Text is overwritten by the configured Title.
        Try
            'Asigna el nombre del módulo.
            Me.Text = My.Resources.AssemblyName

            ' La Propiedad Text de la Aplicación muestra el nombre del Módulo.

            '1.-Carga las propiedades adicionales.
            LoadAdditionalInformation()

            '2a.-Obtiene la visibilidad del botón de <Eliminar>.
            If m_TreeStructCfg.AllowDelete Then
                'Obtenemos si se trata de un botón o un dropbutton
                If GetType(BarButtonItem).Equals(DeleteBarButtonItem.GetType()) Then
                    'Convertimos el botón al tipo Devexpress
                    DirectCast(Me.DeleteBarButtonItem, BarButtonItem).Visibility = BarItemVisibility.Always
                End If
                ' The exact-type comparison matches only SimpleButton itself, not derived types.
                If GetType(SimpleButton).Equals(DeleteBarButtonItem.GetType()) Then
                    'Convertimos el botón al tipo Devexpress
                    DirectCast(Me.DeleteBarButtonItem, SimpleButton).Visible = True
                End If
            End If

            'Verificamos que el objeto tenga valores
            If Not TreeStructCfg Is Nothing Then
                'Cargamos el adaptador que interactuara con el Organigrama para obtener principalmente los datos y almacenar las modificaciones.
                m_TreeCfgBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg()

                'Obtiene la informacion del Libro al que pertenece el catalogo.
                Me.TreeBook = New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(TreeStructCfg.BookId)

                '3.-Obtiene los datos de la estructura del Árbol.
                Me.GetTreeStructData()

                '4.-Habilita la visibilidad de los botones de acuerdo con las propiedades permitidas.
                SetProgramMessage("Configurando las opciones particulares...")
                Me.Text = Me.TreeStructCfg.Title

                '4a.- Vista Preliminar.
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowPrintPreview, Me.PrintPreviewBarButtonItem)
                '4b.- Exportar a Excel.
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowExportExcel, Me.ExportExcelBarButtonItem)
                '4c.- Nuevo.
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowAddNew, Me.AddNewBarButtonItem)
                '4d.- Editar.
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowEdit, Me.EditBarButtonItem)
                '4e.- Desbloquear
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowMoveTree, Me.UnLockBarButtonItem)
                '4f.- Grabar
                Me.IsTheButtonActive(Me.TreeStructCfg.AllowMoveTree, Me.SaveBarButtonItem)

                ' The add and edit group is shown only when both adding and editing are allowed.
                Me.ABCRibbonPageGroup.Visible = Me.TreeStructCfg.AllowAddNew AndAlso Me.TreeStructCfg.AllowEdit

                '5.-Crea los filtros a agregar en la Cinta de Opciones.
                LoadStaticFilters()

                SetProgramMessage("Creando botones de procesos especiales...")
                'Agrega los botones de procesos adicionales que se asocia a las claves.
                LoadAdditionalProcess()

            End If

        Catch ex As Exception
            ' Only the message of the original exception reaches the caller; its type and stack
            ' trace are not kept.
            Throw New Exception(ex.Message)
        Finally
            ' SetProgramMessage pumps the message queue, so clicks queued during loading may be
            ' handled here.
            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Realiza búsquedas de la Cuenta Contable a partir de los datos proporcionados en los 
    ''' Filtros Estáticos (Parte superior del GridControl).
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SearchBarButtonItem_ItemClick()

        'Cambio el cursor 
        Me.Cursor = Cursors.WaitCursor

        ' This takes no parameters, so VB relaxed delegate conversion lets LoadStaticFilters
        ' attach it to ItemClick. It can also be called directly.
        Try
            SetProgramMessage("Obteniendo los resultados de la búsqueda...")
            GetSearchResult()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Obtiene la vista preliminar del Árbol de cuentas.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Preview()

        'Cambio el cursor 
        Me.Cursor = Cursors.WaitCursor

        Try

            SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
            TreeStructTreeList.ShowPrintPreview()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally

            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Exporta la información del Árbol de Cuentas a Excel.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Export2Excel()
        Me.Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
            CLS_Excel.ExportAndOpenExcelFile(TreeStructTreeList)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Llama a la captura de una cuenta contable
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Add()
        Dim intId As Integer

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The focused row's key is passed as Id. It stays 0 when no row is focused or the key
            ' is DBNull.
            Dim drv As DataRowView = DirectCast(Me.TreeStructTreeList.GetDataRecordByNode(Me.TreeStructTreeList.FocusedNode), DataRowView)
            If Not drv Is Nothing AndAlso Not IsDBNull(drv(TreeStructTreeList.KeyFieldName)) Then
                intId = CInt(drv(TreeStructTreeList.KeyFieldName))
            End If

            Using MaintenanceForm = New eBook.Forms.xEBD180010()
                With MaintenanceForm
                    .BookId = Me.m_TreeStructCfg.BookId
                    .TipoAltaEdicion = "ALTA"
                    .DigitosCta = Me.TreeStructCfg.AccountCaracterNumber
                    .Id = intId
                    .IsCuentaContable = Me.m_TreeStructCfg.IsAccountingCatalog
                    .ShowDialog()
                    ' The tree is reloaded after the dialog closes, whatever the dialog returned.
                    Me.GetTreeStructData()
                End With
            End Using

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Llama a la edición de una cuenta contable
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Edit()
        Dim intId As Integer
        Me.Cursor = Cursors.WaitCursor
        Try

            ' Nothing happens until the tree has data. Without a focused row the form opens with
            ' Id 0.
            If Not Me.TreeStructTreeList.DataSource Is Nothing Then

                SetProgramMessage("Obteniendo los datos del registro...")

                FocusedNode = Me.TreeStructTreeList.FocusedNode
                Dim drv As DataRowView = DirectCast(Me.TreeStructTreeList.GetDataRecordByNode(Me.TreeStructTreeList.FocusedNode), DataRowView)
                If Not drv Is Nothing AndAlso Not IsDBNull(drv(TreeStructTreeList.KeyFieldName)) Then
                    intId = CInt(drv(TreeStructTreeList.KeyFieldName))
                End If

                Using MaintenanceForm = New eBook.Forms.xEBD180010()
                    With MaintenanceForm
                        .Id = intId
                        .BookId = Me.m_TreeStructCfg.BookId
                        .TipoAltaEdicion = "EDICION"
                        .DigitosCta = Me.TreeStructCfg.AccountCaracterNumber
                        .IsCuentaContable = Me.m_TreeStructCfg.IsAccountingCatalog
                        .ShowDialog()
                        Me.GetTreeStructData()
                    End With
                End Using

            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fuerza la edición del registro activo cuando se realiza clic 2 veces en algun dato.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TreeStructTreeList_DoubleClick(sender As Object, e As System.EventArgs) Handles TreeStructTreeList.DoubleClick
        Me.Edit()
    End Sub

    ''' <summary>
    ''' Bloquea el árbol para la reorganización y cambio de nivel de jerarquía.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Lock()

        Me.Cursor = Cursors.WaitCursor

        Try
            TreeStructTreeList.OptionsBehavior.DragNodes = False
            ' Visibility is set through late binding, so the Lock and UnLock items must be
            ' BarButtonItems.
            UnLockBarButtonItem.Visibility = BarItemVisibility.Always
            LockBarButtonItem.Visibility = BarItemVisibility.Never
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")
            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Desbloquea el árbol para la reorganización y cambio de nivel de jerarquía.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UnLock()

        Me.Cursor = Cursors.WaitCursor

        Try
            ' With dragging on, dropping a node in the bound tree rewrites that row's parent
            ' field. This leaves the row Modified, which is what Save collects.
            TreeStructTreeList.OptionsBehavior.DragNodes = True
            UnLockBarButtonItem.Visibility = BarItemVisibility.Never
            LockBarButtonItem.Visibility = BarItemVisibility.Always
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Almacena los valores de reorganización y cambio de nivel de jerarquía del Árbol.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Save()
        Try
            Me.Cursor = Cursors.WaitCursor
            'En caso de que haya un campo de texto en el Árbol se finaliza la captura
            TreeStructTreeList.EndCurrentEdit()

            'Verifica que existan registros en el Árbol.
            If Not Me.TreeStructTreeList.DataSource Is Nothing AndAlso TreeStructTreeList.Nodes.Count > 0 Then

                'Obtiene los registros modificados.
                Dim ModifiedRows() As DataRow = CType(Me.TreeStructTreeList.DataSource, DataTable).Select("", "", DataViewRowState.ModifiedCurrent)

                'Verifica que existan renglones moficados para realizar el update correspondiente
                If ModifiedRows.Length > 0 Then
                    ' Only rows in the ModifiedCurrent state are sent. Added and deleted rows are
                    ' never part of this update. AcceptChanges runs only when the update reports
                    ' success, so after a failure the rows stay Modified and a later Save sends
                    ' them again.
                    If Me.m_TreeCfgBAL.UpdateTreeHierarchy(Me.TreeStructCfg.BookId, Me.TreeStructCfg.ParentFieldName, ModifiedRows) Then
                        MessageBox.Show("Jerarquias actualizadas correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CType(Me.TreeStructTreeList.DataSource, DataTable).AcceptChanges()
                    Else
                        MessageBox.Show("No fue posible actualizar sus modificaciones, favor de reportarlo con su administrador.")
                    End If
                End If

            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prohibe la captura de informacion de caracter diferente a numerica en
    ''' los filtros estáticos o búsquedas rápidas.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub NumericEditor_KeyPress(sender As Object, e As KeyPressEventArgs)
        'allow digits and control characters
        If Char.IsDigit(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            'otherwise flag event as handled...
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Ejecuta un proceso específico de carga de nuevas claves.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub ProcessButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        'Cambio el cursor 
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim bbi As BarButtonItem = DirectCast(e.Item, BarButtonItem)
            ' The Tag must hold the CLS_ButtonInfo that LoadAdditionalProcess stored on the
            ' button.
            Dim cfgInfo As CLS_ButtonInfo = DirectCast(bbi.Tag, CLS_ButtonInfo)
            SetProgramMessage("Cargando los parametros...")

            'Obtiene los parametros que se requieren para ejecutar el proceso
            Dim ProcessInfo As New Hashtable()
            ' Parameters are separated by single spaces. Runs of spaces produce empty entries,
            ' which are skipped below. For example, "&USR &PASS &id" yields three tokens.
            Dim Parameters() As String = cfgInfo.ExeParameters.Trim().Split(" "c)

            'Cargamos los parametros que necesita el Proceso con relación a la fila seleccionada.
            If Not Parameters Is Nothing AndAlso Parameters.Count > 0 Then
                For Each parameter As String In Parameters
                    If Not String.IsNullOrEmpty(parameter) Then

                        'Verificamos el dato que se cargara en el proceso.
                        Select Case parameter.Trim().ToUpper
                            Case "&USR"
                                ' Hashtable.Add throws on a duplicate key, so a token repeated in
                                ' ExeParameters aborts the launch.
                                ProcessInfo.Add(parameter, gUsuario.Login)
                            Case "&PASS"
                                ProcessInfo.Add(parameter, gUsuario.Password)
                            Case Else
                                ' Any other token names a column of the focused row. The
                                ' ampersands are removed to find the column, and a single "&" is
                                ' put back in front of the key if the token had one. For example,
                                ' "&id" reads column "id" and is passed as "&id". A missing
                                ' column, no focused row or a DBNull value leaves the parameter
                                ' out without notice.
                                Dim AddAmpersand As Boolean = InStr(parameter, "&", CompareMethod.Binary) > 0
                                parameter = parameter.Replace("&", "")
                                Dim drv As DataRowView = DirectCast(Me.TreeStructTreeList.GetDataRecordByNode(Me.TreeStructTreeList.FocusedNode), DataRowView)
                                If Not String.IsNullOrEmpty(parameter) AndAlso Not drv Is Nothing AndAlso drv.Row.Table.Columns.Contains(parameter) Then
                                    If Not IsDBNull(drv(parameter)) Then
                                        ProcessInfo.Add(IIf(AddAmpersand, String.Format("&{0}", parameter), parameter), drv(parameter))
                                    End If
                                End If
                        End Select
                    End If
                Next
            End If

            'Creamos el proceso a ejecutar
            Dim Process As New eBook.CLS_Process()

            'Lanzamos el proceso correspondiente.
            Process.ExecuteProcess(cfgInfo, ProcessInfo)
            'Actualizamos los datos en pantalla
            Me.GetTreeStructData()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            SetProgramMessage("")

            'Cambio el cursor 
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Expande la información del Árbol
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Expandir()
        Try
            TreeStructTreeList.ExpandAll()
            IsGridExpanded = True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Contrae la información del Árbol
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Contraer()
        Try
            TreeStructTreeList.CollapseAll()
            IsGridExpanded = False
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Public Sub Delete()

        Dim intId As Integer

        Try

            'Obtener el registro. 
            Dim drv As DataRowView = DirectCast(Me.TreeStructTreeList.GetDataRecordByNode(Me.TreeStructTreeList.FocusedNode), DataRowView)

            If Not drv Is Nothing AndAlso Not IsDBNull(drv(TreeStructTreeList.KeyFieldName)) Then
                intId = CInt(drv(TreeStructTreeList.KeyFieldName))
                ' The account code is read from the third column of the tree table, so this
                ' depends on the column order returned by GetSimpleTreeView. That code is both
                ' shown in the confirmation and passed to the delete.
                Dim sIdcuentaContable As String = drv(2).ToString
                Dim CuentaContableBAL As New CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL With {
                    .BookId = m_TreeStructCfg.BookId
                }

                If MessageBox.Show(String.Format("¿Confirma que desea eliminar la cuenta: [{0}]?", sIdcuentaContable), "Informacion",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    'Realiza la eliminacion del Registro.
                    Dim iResultado As Integer = CuentaContableBAL.DeleteCuentaCatalogo(sIdcuentaContable, m_TreeStructCfg.IsAccountingCatalog)

                    ' When the result is 0 or less, nothing is reported and the tree is not
                    ' reloaded.
                    If iResultado > 0 Then
                        MessageBox.Show("Cuenta fué eliminada correctamente.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GetTreeStructData()
                    End If

                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
#End Region

#Region "Operaciones con Filtros y Búsquedas"
    ''' <summary>
    ''' Obtiene los datos del Árbol de Cuentas de Acuerdo a la configuración
    ''' implementada.
    ''' <example>GetTreeStructData()</example>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetTreeStructData()
        Try
            If Not Me.TreeStructCfg Is Nothing Then
                SetProgramMessage("Obteniendo los datos del árbol...")
                ' The expansion state is captured before DataSource is replaced and reapplied
                ' after rebinding. This way a reload after add, edit, delete or a process keeps
                ' the user's open branches.
                Dim StateHelper As New SaveLoadExpanded.TreeListViewState(Me.TreeStructTreeList)
                StateHelper.SaveState()

                'Obtenemos los datos de la cuenta contable.

                Dim dtTreeNodes As DataTable
                ' This call needs m_TreeCfgBAL, so GetTreeStructData can run only after
                ' LoadControl.
                dtTreeNodes = Me.m_TreeCfgBAL.GetSimpleTreeView(Me.TreeStructCfg.BookId, Me.TreeStructCfg.ParentFieldName, Me.TreeStructCfg.FieldCfg)

                'Mostramos el resultado.
                Me.TreeStructTreeList.KeyFieldName = dtTreeNodes.Columns(0).ColumnName
                Me.TreeStructTreeList.ParentFieldName = dtTreeNodes.Columns(1).ColumnName

                Me.TreeStructTreeList.DataSource = dtTreeNodes
                ' AcceptChanges after binding marks every loaded row Unchanged. Save then picks up
                ' only the rows changed afterwards, such as by dragging a node.
                dtTreeNodes.AcceptChanges()
                StateHelper.LoadState()
            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Carga los catálogos de auxiliares asociados a cada estructura.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadStaticFilters()
        Try
            'Declaración de Objetos
            'Obtiene el área de los Filtros Estáticos.
            Dim StaticFiltersBarItemLink = Me.FilterBarXtraUserControl1.FilterBar.ItemLinks.Item(0)

            'Llama a un evento para que se realice la búsqueda dentro del GridControl (Árbol).
            AddHandler FilterBarXtraUserControl1.SearchBarButtonItem.ItemClick, AddressOf SearchBarButtonItem_ItemClick

            'Crea y carga los diferentes filtros Estáticos que se han creado en la definición de búsquedas.
            Dim bar As BarEditItem
            Dim intColumnAbsolutIndex As Integer = 0
            Dim BookTempBal As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            Dim StaticFilters As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim TemplateField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            Dim StaticFilterTreeListColumn As TreeListColumn


            For Each item As CLS_BookTreeStructFieldInfo In TreeStructCfg.FieldCfg
                If Not item Is Nothing Then
                    BookTempBal = New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                    BookTempBal.FieldName = item.FieldName
                    BookTempBal.SectionType = "E"c
                    ' This relies on TreeBook, which LoadControl loads before calling
                    ' LoadStaticFilters.
                    BookTempBal.TemplateId = TreeBook.TemplateId    'Identificación de la estructura 

                    'Carga los valores de los filtros Estáticos.
                    StaticFilters = CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.FindBy(BookTempBal)

                    If Not StaticFilters Is Nothing AndAlso StaticFilters.Count > 0 Then
                        'Obtenemos la información del campo a insertar
                        TemplateField = StaticFilters(0)
                        bar = New BarEditItem()

                        With bar
                            .Caption = String.Format("{0}:", TemplateField.Description)
                            .Description = TemplateField.Description
                            .Edit = New RepositoryItemTextEdit()
                            .Edit.Tag = TemplateField.FieldType
                            .Name = TemplateField.FieldName
                            .PaintStyle = BarItemPaintStyle.CaptionGlyph
                            .Tag = TemplateField.FieldType
                            .Width = 150

                        End With

                        'Agrega los filtros Estáticos
                        Me.FilterBarXtraUserControl1.FilterBar.InsertItem(StaticFiltersBarItemLink, bar)

                        'Actualizamos las columnas del GridControl
                        StaticFilterTreeListColumn = TreeStructTreeList.Columns.AddField(TemplateField.FieldName)

                        With StaticFilterTreeListColumn
                            'Para ordenarlos.
                            .AbsoluteIndex = intColumnAbsolutIndex

                            'Encabezado.
                            .Caption = TemplateField.Description

                            'Nombre.
                            .Name = TemplateField.FieldName

                            'Posición visible de la columna.
                            .VisibleIndex = intColumnAbsolutIndex

                            'Ancho de la columna.
                            .Width = TemplateField.Width


                            'Muestra el texto con el total de registros en el primer campo del Árbol 
                            'Verificamos que sea la columna de la cuenta la que se aplica el texto
                            If intColumnAbsolutIndex = 0 Then
                                ' The record count is shown only in the footer of the first
                                ' column.
                                .RowFooterSummary = DevExpress.XtraTreeList.SummaryItemType.Count
                                .RowFooterSummaryStrFormat = "Registros {0}"
                                .SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Count
                                .SummaryFooterStrFormat = "Registros {0}"
                            End If


                            ' FieldType "NUMERO" limits that filter's editor to digits through
                            ' NumericEditor_KeyPress.
                            If TemplateField.FieldType.Trim().ToUpper = "NUMERO" Then
                                'Prohibe la entrada de datos no numericos en los filtros estáticos
                                AddHandler bar.Edit.KeyPress, AddressOf NumericEditor_KeyPress
                            End If
                        End With
                        'Incrementa el índice
                        intColumnAbsolutIndex += 1
                    End If
                End If
            Next

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Realiza búsquedas de las Cuentas Contables a partir de los datos proporcionados en los Filtros Estáticos (Parte superior de la vista del Árbol).
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetSearchResult()

        Try

            'Declaración de Objetos.

            'Catalogo de Códigos.
            Dim FilterCodes As New List(Of String)

            'Obtiene los datos del Árbol 
            Dim dt As DataTable

            'Vista Temporal
            Dim dv As DataView

            'Constructor de Filtros
            Dim FilterString As StringBuilder

            'Obtiene los datos que introdujo el usuario
            dt = DirectCast(Me.TreeStructTreeList.DataSource, DataTable)

            'Verifica que los datos sean diferentes de nulo o tengan algún valor.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                'Asigna la vista de datos a la variable temporal
                dv = dt.DefaultView
                ' The view filter is cleared before anything else. Both a rejected search and an
                ' empty one therefore leave the full tree visible.
                dv.RowFilter = ""

                'Obtiene los datos de los filtros
                For Each item In Me.FilterBarXtraUserControl1.FilterBar.ItemLinks


                    ' This first pass checks every filter before any expression is built. Any
                    ' non-empty value shorter than 3 characters aborts the whole search: "12" is
                    ' rejected and "123" is accepted.
                    If GetType(BarEditItem).Equals(item.Item.GetType) Then
                        Dim EstaticFilter = item.Item


                        If Not EstaticFilter.EditValue Is Nothing AndAlso Not String.IsNullOrEmpty(EstaticFilter.EditValue) AndAlso EstaticFilter.EditValue.ToString.Length < 3 Then
                            Throw New Exception("Debe realizar una búsqueda más específica.")

                        End If
                    End If
                Next

                'Obtiene los datos a filtrar
                FilterString = New StringBuilder()

                For Each item In Me.FilterBarXtraUserControl1.FilterBar.ItemLinks


                    'Bandera que indica si es un registro menor o superior a la cuenta Contable
                    If GetType(BarEditItem).Equals(item.Item.GetType) Then
                        Dim EstaticFilter = item.Item


                        If Not EstaticFilter.EditValue Is Nothing AndAlso Not String.IsNullOrEmpty(EstaticFilter.EditValue) Then

                            If Not String.IsNullOrEmpty(FilterString.ToString.Trim) Then
                                FilterString.Append(" and ")
                            End If

                            ' The filter item's Name is the template field name and is written as
                            ' a bare column name in a DataTable expression. Field names must
                            ' therefore be valid unbracketed identifiers in that syntax.
                            FilterString.Append(String.Format("{0} ", EstaticFilter.Name))

                            ' The Tag holds the template FieldType set in LoadStaticFilters and
                            ' picks the operator. Several active filters are joined with " and ",
                            ' for example "descripcion like '%caja%' and nivel = '2'".
                            Select Case EstaticFilter.Tag.ToString.Trim.ToUpper
                                Case "TEXTO", "CLAVE"
                                    FilterString.Append(String.Format("like '%{0}%'", sqlEscape(EstaticFilter.EditValue)))
                                Case "FECHA"
                                    If IsDate(EstaticFilter.EditValue) Then
                                        ' Dates are written month first, for example 03/07/2024
                                        ' for 7 March.
                                        FilterString.Append(String.Format("= '{0}'", Format(EstaticFilter.EditValue, "MM/dd/yyyy")))
                                    Else
                                        Throw New Exception("Debe capturar una fecha válida.")
                                    End If
                                Case Else
                                    ' Single quotes are doubled so that the value stays inside the
                                    ' literal: O'Neil becomes 'O''Neil'.
                                    FilterString.Append(String.Format("= '{0}'", EstaticFilter.EditValue.ToString().Replace("'", "''")))
                            End Select
                        End If
                    End If
                Next

                'Obtiene los datos originales de las Cuentas Contables.
                If Not String.IsNullOrEmpty(FilterString.ToString.Trim) Then
                    ' Select runs against the table itself, so the view's RowFilter does not limit
                    ' the matches.
                    Dim RowsSelected() As DataRow = dt.Select(FilterString.ToString, "", DataViewRowState.CurrentRows)

                    ' Each match contributes itself, its whole chain of ancestors and its direct
                    ' children. Ancestors are kept so that a match still shows under its own
                    ' branch once the row filter hides everything else. For example, a hit on id
                    ' 12 with parent 5, whose parent is 1, and children 20 and 21 adds 12, 5, 1,
                    ' 20 and 21.
                    For Each Row As DataRow In RowsSelected
                        GetParents(Row, FilterCodes)
                        GetChilden(Row, FilterCodes)
                    Next


                    Dim filter As New StringBuilder
                    ' The seed "id = 0" lets every later code start with "or". Limit reaches 100
                    ' on the hundredth code, so at most 99 codes follow the seed before the notice
                    ' is shown.
                    filter.Append("id = 0 ")
                    Dim Limit As Integer = 0
                    For Each item As String In FilterCodes
                        Limit += 1
                        If Limit < 100 Then
                            ' Ids go into the expression unquoted, so the id column must be
                            ' numeric.
                            filter.Append(String.Format("or id = {0} ", item))
                        Else
                            MessageBox.Show("Se mostrará solamente los primeros 100 registros, o puede ser más específico con la busqueda. ")
                            Exit For
                        End If
                    Next
                    ' The filter is applied to the table's DefaultView, which the bound tree
                    ' displays. It hides every row whose id is not in the list.
                    dv.RowFilter = filter.ToString()
                    TreeStructTreeList.ExpandAll()
                Else
                    ' With no filter values the tree is left unfiltered and collapsed.
                    TreeStructTreeList.CollapseAll()
                End If

            End If

        Catch ex As StackOverflowException
            MessageBox.Show("Debe realizar una búsqueda más específica...")
        Catch ex As Exception
            ' Errors here, including the short-value check, are shown as an information box and
            ' not rethrown, unlike the other operations of the control.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This walks up the tree recursively. A parentid that is DBNull or 0 or less marks a root and
    ''' ends the walk. Codes already in the list are not added twice.
    ''' </summary>
    Public Sub GetParents(ByVal Row As DataRow, ByVal FilterCodes As List(Of String))
        Try
            If Not Row Is Nothing Then

                'Agrega la cuenta contable padre al filtro de codigos.
                If Not IsDBNull(Row("id")) AndAlso CInt(Row("id")) > 0 AndAlso Not FilterCodes.Contains(Row("iD")) Then
                    FilterCodes.Add(Row("id"))
                End If

                'Busca el padre del codigo
                If Not IsDBNull(Row("parentid")) AndAlso CInt(Row("parentid")) > 0 Then
                    'Obtine los libros singulares que cumple con la condicion solicitada.
                    Dim SingularRows() As DataRow = Row.Table.Select(String.Format("id = {0}", CInt(Row("parentid"))), "", DataViewRowState.CurrentRows)

                    If Not SingularRows Is Nothing AndAlso SingularRows.Length > 0 Then
                        For Each SRow As DataRow In SingularRows
                            'Regresa a obtener al padre
                            GetParents(SRow, FilterCodes)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This adds only the immediate children of the row, not deeper levels.
    ''' </summary>
    Public Sub GetChilden(ByVal Row As DataRow, ByVal FilterCodes As List(Of String))
        Try
            If Not Row Is Nothing Then

                If Not IsDBNull(Row("id")) AndAlso CInt(Row("id")) > 0 Then


                    Dim SingularRows() As DataRow = Row.Table.Select(String.Format("parentid = {0}", Row("id")), "", DataViewRowState.CurrentRows)

                    If Not SingularRows Is Nothing AndAlso SingularRows.Length > 0 Then
                        For Each SRow As DataRow In SingularRows
                            'Agrega el código al catálogo de Códigos a mostrar en ela vista del Árbol
                            If Not FilterCodes.Contains(SRow("id").ToString.Trim) Then
                                FilterCodes.Add(SRow("id").ToString.Trim)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

#End Region
#Region "Componentes y Opciones"
    ''' <summary>
    ''' Carga los botones de los Procesos configurados para la Cuenta Contable.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function LoadAdditionalProcess() As Boolean
        Dim cfgButtonInfo As CLS_ButtonInfo
        Dim cfgButtonMgr As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button
        Dim ButtonCollection As List(Of CLS_ButtonInfo)


        Try
            'Cargamos los botones pertenecientes al módulo especifico.
            cfgButtonInfo = New CLS_ButtonInfo()
            With cfgButtonInfo
                ' Buttons are looked up by program DISTRIBUCIONES, section CUENTA_CONTABLE and the
                ' configuration Id.
                .ProgramName = CLS_ButtonInfo.eProgramName.DISTRIBUCIONES.ToString()
                .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.CUENTA_CONTABLE.ToString()
                .IdConfiguracion = Me.TreeStructCfg.Id
            End With
            cfgButtonMgr = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button()
            ButtonCollection = cfgButtonMgr.FindBy(cfgButtonInfo)

            'Verifica que solames agregue la Banda cuando se encuentran
            ' botones con permisos y los agrega a la colección de imagenes.
            If Not ButtonCollection Is Nothing AndAlso ButtonCollection.Count > 0 Then
                Dim Counter As Integer = 0
                For Each ButtonItem As CLS_ButtonInfo In ButtonCollection
                    If Not ButtonItem Is Nothing AndAlso ButtonItem.Id > 0 Then

                        'Carga la imagen a la colección.
                        Dim ImageIndex As Integer = -1
                        If Not IO.File.Exists(ButtonItem.IconPath) Then

                            Dim bytes() As Byte = cfgButtonMgr.DownloadIconImageFile(ButtonItem.Id)
                            If Not bytes Is Nothing AndAlso bytes.Length > 0 Then
                                'Agrega la imágen en el formato correcto para despliegue
                                LargeImageCollection.AddImage(Image.FromStream(New IO.MemoryStream(bytes)))
                                ImageIndex = Me.LargeImageCollection.Images.Count - 1
                            End If
                        Else
                            LargeImageCollection.AddImage(Image.FromFile(ButtonItem.IconPath))
                            ImageIndex = Me.LargeImageCollection.Images.Count - 1
                        End If

                        Dim ProcessButtonItem As New BarButtonItem()
                        With ProcessButtonItem
                            .Caption = ButtonItem.Prompt
                            .Description = ButtonItem.Description
                            ' Counter also advances for skipped entries, so names can have gaps
                            ' such as Button0 and Button2.
                            .Name = String.Format("Button{0}", Counter)
                            ' The index is read right after AddImage because the new image is
                            ' appended at the end of the collection; it stays -1 when no image was added.
                            .LargeImageIndex = ImageIndex
                            .Tag = ButtonItem
                        End With

                        'Asocia la imagen al botón.
                        ProcessRibbonPageGroup.ItemLinks.Add(ProcessButtonItem)

                        'Cuando se llama a la opción del proceso
                        AddHandler ProcessButtonItem.ItemClick, AddressOf ProcessButtonItem_ItemClick

                    End If

                    Counter += 1
                Next
            Else
                'Deshabilita el grupo del proceso
                ProcessRibbonPageGroup.Visible = False
            End If


        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Muestra un mensaje en la barra de estado del programa.
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <remarks></remarks>
    Public Sub SetProgramMessage(ByVal Message As String)
        'Cambian el mensaje del programa.
        ProgramMessageBarStaticItem.Caption = Message

        'Espera hasta que el mensaje se muestre en pantalla.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Se asigna el tipo de dato para las propiedades utilizardas por el Editor.
    ''' Los Botones,Banda, etc.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadAdditionalInformation()

        'Obtiene la barra de estado del programa.
        If IsNothing(Me.m_ProgramMessageBarStaticItem) Then
            Me.m_ProgramMessageBarStaticItem = New BarStaticItem()
        End If

        'Carga las bandas de trabajo.
        If IsNothing(Me.m_DeleteBarButtonItem) Then
            Me.m_DeleteBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_PrintPreviewBarButtonItem) Then
            Me.m_PrintPreviewBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_ExportExcelBarButtonItem) Then
            Me.m_ExportExcelBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_AddNewBarButtonItem) Then
            Me.m_AddNewBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_EditBarButtonItem) Then
            Me.m_EditBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_LockBarButtonItem) Then
            Me.m_LockBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_UnLockBarButtonItem) Then
            Me.m_UnLockBarButtonItem = New BarButtonItem()
        End If

        If IsNothing(Me.m_SaveBarButtonItem) Then
            Me.m_SaveBarButtonItem = New BarButtonItem()
        End If


        'Carga los grupos.
        If IsNothing(Me.m_ABCRibbonPageGroup) Then
            Me.m_ABCRibbonPageGroup = New RibbonPageGroup()
        End If

        If IsNothing(Me.m_ProcessRibbonPageGroup) Then
            Me.m_ProcessRibbonPageGroup = New RibbonPageGroup()
        End If

        'Carga la colección de imágenes
        If IsNothing(Me.m_LargeImageCollection) Then
            Me.m_LargeImageCollection = New ImageCollection()
        End If

    End Sub

    ''' <summary>
    ''' Verifica si la propiedad de un Botón (Visualización) está activo o no
    ''' </summary>
    ''' <param name="Prop2Evalue">Propiedad a Evaluar</param>
    ''' <param name="Name">Nombre del objeto a cambiar</param>
    ''' <remarks></remarks>
    Private Sub IsTheButtonActive(ByVal Prop2Evalue As Boolean, ByVal Name As Object)

        If Prop2Evalue Then
            If TypeOf Name Is BarButtonItem Then
                Name.Visibility = BarItemVisibility.Always
            Else
                Name.Visible = True
            End If
        Else
            If TypeOf Name Is BarButtonItem Then
                Name.Visibility = BarItemVisibility.Never
            Else
                Name.Visible = False
            End If
        End If
    End Sub
#End Region
End Class
