Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer

Namespace Welravia.BusinessLayer

    ''' <summary>
    ''' Ribbon Configuration Business Layer Class.
    ''' </summary>
    Public Class CLS_RibbonConfiguration

#Region "Variables"

        ''' <summary>
        ''' Each business object holds its own data-layer instance for all its calls.
        ''' </summary>
        Private RibbonConfigDAL As New DataLayer.CLS_RibbonConfiguration

#End Region

#Region "Methods"

        ''' <summary>
        ''' GetSimpleTable.
        ''' </summary>
        ''' <returns>Returns a DataTable object.</returns>
        Public Function GetSimpleTable() As DataTable
            Return RibbonConfigDAL.GetSimpleTable()
        End Function

        ''' <summary>
        ''' GetUnassignedOptionMenu.
        ''' </summary>
        ''' <returns>Returns a dataTable object.</returns>
        Public Function GetUnassignedOptionMenu() As DataTable
            Return RibbonConfigDAL.GetUnassignedOptionMenu()
        End Function

        ''' <summary>
        ''' GetOptionMenu.
        ''' </summary>
        ''' <returns>Returns a datatable object.</returns>
        Public Function GetOptionMenu() As DataTable
            Return RibbonConfigDAL.GetOptionMenu()
        End Function

        ''' <summary>
        ''' PageAlreadyExists.
        ''' </summary>
        Function PageAlreadyExists(ByVal PageName As String) As Boolean

            Return RibbonConfigDAL.PageAlreadyExists(PageName)

        End Function

        ''' <summary>
        ''' Obtiene el Id de la opcion de menu con base a su nombre o definición.
        ''' </summary>
        Function GetMenuOptionId(ByVal OptionName As String, ByVal Menu As DataTable) As Integer

            ' Returns 0 when the table is empty, Nothing or has no matching row, because the
            ' function ends without a Return. Callers treat only values above 0 as found.
            If Menu IsNot Nothing AndAlso Menu.Rows.Count > 0 Then

                ' Matches the option name against the second column and returns the first column
                ' of the first match. With duplicate names, the first row wins.
                Dim RowsMenu As DataRow() = Menu.Select(String.Format("{0} = '{1}'", Menu.Columns(1).ColumnName, LORVAVEX.EVRERA.Funciones.sqlEscape(OptionName)), "", DataViewRowState.CurrentRows)

                If RowsMenu IsNot Nothing AndAlso RowsMenu.Length > 0 Then
                    Return CInt(RowsMenu(0)(0))
                Else
                    'No se encontro registro. Es posible que no esté registrada su configuración de Ribbon.
                End If
            Else
                'No se ha especificado la información del menú.
            End If

        End Function

        ''' <summary>
        ''' CreateRibbonPageOptions.
        ''' </summary>
        Function CreateRibbonPageOptions(ByVal PageName As String, ByVal OptionNames As List(Of String), ByVal ProgramCode As String) As Boolean

            ' Returns False when no option names are given. Returns True even when the page
            ' already exists and nothing was inserted.
            If OptionNames IsNot Nothing AndAlso OptionNames.Count > 0 Then

                'Validar que no exista la página a crear.
                If Not PageAlreadyExists(PageName) Then

                    Dim PageId As Integer
                    Dim GroupId As Integer

                    'Crear página.
                    PageId = InsertParent(New EntityObjects.CLS_RibbonConfigurationInfo() With {.Descripcion = PageName, .ItemType = 0, .ParentId = 0, .ProgramCode = ProgramCode})

                    'Crear grupo default.
                    GroupId = InsertParent(New EntityObjects.CLS_RibbonConfigurationInfo() With {.Descripcion = PageName, .ItemType = 1, .ParentId = PageId, .ProgramCode = ProgramCode})

                    'Obtenemos las opciones asignadas en el ribbon (Menú).
                    Dim Menu As DataTable = GetOptionMenu()

                    'Índice para el Orden de las opciones a insertar.
                    Dim Index As Integer = 0

                    'Recorremos la lista de las opciones a insertar.
                    For Each OptionName As String In OptionNames

                        Dim OptionId As Integer = GetMenuOptionId(OptionName, Menu)

                        'Si existe registro, insertarlo en la configuración de ribbon.
                        If OptionId > 0 Then

                            'Insertar opciones de menú.
                            InsertChild(New EntityObjects.CLS_RibbonConfigurationInfo() With {.Descripcion = OptionName, .ItemType = 2, .MenuOptionId = OptionId, .Order = Index, .ParentId = GroupId, .ProgramCode = ProgramCode})

                            'Aumentamos el índice por posición.
                            Index += 1

                        End If
                    Next
                End If

                'Termino Satisfactorio.
                Return True
            Else
                'No se ha especificado las opciones del menú a insertar.
            End If
        End Function

        ''' <summary>
        ''' InsertChild.
        ''' </summary>
        Function InsertChild(ByVal RibbonConfigurationInfo As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return RibbonConfigDAL.InsertChild(RibbonConfigurationInfo)
        End Function

        ''' <summary>
        ''' InsertParent.
        ''' </summary>
        Function InsertParent(ByVal RibbonConfigurationInfo As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return RibbonConfigDAL.InsertParent(RibbonConfigurationInfo)
        End Function

        ''' <summary>
        ''' GetPageConfiguration.
        ''' </summary>
        Function GetPageConfiguration(ByVal PageName As String, Optional ByVal ProgramCode As String = Nothing) As Object
            Return RibbonConfigDAL.GetPageConfiguration(PageName, ProgramCode)
        End Function

#Region "CRUD"

        ''' <summary>
        ''' Ribbon Add Page.
        ''' </summary>
        Function RibbonAddPage(ByVal PageName As String, ByVal ProgramCode As String) As Integer

            Dim RibbonEntity As New EntityObjects.CLS_RibbonConfigurationInfo
            With RibbonEntity
                .Descripcion = PageName
                .ParentId = 0
                .Order = 0
                .ItemType = 0
                .ProgramCode = ProgramCode

                'Obtiene el Id del proceso activo.
                .Id = CInt(RibbonConfigDAL.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId))

                'Persiste el proceso.
                If .Id <= 0 Then
                    .Id = InsertParent(RibbonEntity)
                End If
            End With

            Return RibbonEntity.Id

        End Function

        ''' <summary>
        ''' Ribbon Add Group.
        ''' </summary>
        Function RibbonAddGroup(ByVal PageId As Integer, ByVal Order As Integer, ByVal GroupName As String, ByVal ProgramCode As String) As Integer

            Dim RibbonEntity As New EntityObjects.CLS_RibbonConfigurationInfo
            With RibbonEntity
                .Descripcion = GroupName
                .ParentId = PageId
                .Order = Order
                .ItemType = 1
                .ProgramCode = ProgramCode

                'Obtiene el Id del proceso activo.
                .Id = CInt(RibbonConfigDAL.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId))

            End With

            'Persiste el grupo.
            If RibbonEntity.Id <= 0 Then
                RibbonEntity.Id = InsertParent(RibbonEntity)
            Else
                ' Existing group: only the order can change here. The update is skipped when the
                ' stored order already matches.
                Dim OrderOld As Integer = CInt(RibbonConfigDAL.RibbonGetFieldValue(RibbonEntity.Id, "Order"))
                If RibbonEntity.Order <> OrderOld Then
                    RibbonConfigDAL.RibbonUpdateOrder(RibbonEntity.Id, RibbonEntity.Order)
                End If
            End If


            Return RibbonEntity.Id

        End Function

        ''' <summary>
        ''' Ribbon Add Items.
        ''' </summary>
        Sub RibbonAddItems(ByVal GroupId As Integer, ByVal MenuOptions As List(Of String), ByVal ProgramCode As String)

            ' Unlike CreateRibbonPageOptions, the order is the position in MenuOptions and
            ' advances even for names with no menu option. MenuOptions must not be Nothing, or the
            ' For Each throws.
            Dim Order As Integer = 0

            For Each MenuOption As String In MenuOptions

                Dim RibbonEntity As New EntityObjects.CLS_RibbonConfigurationInfo
                With RibbonEntity

                    'Obtiene el contenido del elemento.
                    .MenuOptionId = RibbonConfigDAL.GetOptionMenu(MenuOption, ProgramCode)
                    .Descripcion = MenuOption
                    .ItemType = 2
                    .Order = Order
                    .ParentId = GroupId
                    .ProgramCode = ProgramCode

                    'Obtiene el Id del proceso activo.
                    .Id = CInt(RibbonConfigDAL.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId))

                End With

                'Persiste el elemento.
                If RibbonEntity.Id <= 0 Then
                    RibbonEntity.Id = InsertChild(RibbonEntity)
                Else

                    ' An existing item is found by program code, type, name and group. Only its
                    ' order is rewritten, and only when it differs; its MenuOptionId is left as
                    ' stored.
                    Dim OrderOld As Integer = CInt(RibbonConfigDAL.RibbonGetFieldValue(RibbonEntity.Id, "Order"))
                    If RibbonEntity.Order <> OrderOld Then
                        RibbonConfigDAL.RibbonUpdateOrder(RibbonEntity.Id, RibbonEntity.Order)
                    End If
                End If

                Order += 1
            Next

        End Sub

        ''' <summary>
        ''' Ribbon Remove Empty Groups.
        ''' </summary>
        Sub RibbonRemoveEmptyGroups(ByVal PageId As Integer)
            RibbonConfigDAL.RibbonRemoveEmptyGroups(PageId)
        End Sub

        ''' <summary>
        ''' Ribbon Remove Missing Items.
        ''' </summary>
        Sub RibbonRemoveMissingItems(ByVal GroupId As Integer, ByVal CurrentOptionsList As List(Of String))
            RibbonConfigDAL.RibbonRemoveMissingItems(GroupId, CurrentOptionsList)
        End Sub

        ''' <summary>
        ''' Ribbon Fix Group Program Code.
        ''' </summary>
        Sub RibbonFixGroupProgramCode(ByVal PageId As Integer, ByVal ProgramCode As String)
            RibbonConfigDAL.RibbonFixGroupProgramCode(PageId, ProgramCode)
        End Sub

        ''' <summary>
        ''' Ribbon Clean Obsolete Group.
        ''' </summary>
        Sub RibbonCleanObsoleteGroup(ByVal PageId As Integer, ByVal GroupName As String, ByVal ProgramCode As String)

            Dim RibbonEntity As New EntityObjects.CLS_RibbonConfigurationInfo
            With RibbonEntity

                'Obtiene el contenido del elemento.
                .Descripcion = GroupName
                .ItemType = 1
                .ParentId = PageId
                ' The group row and its Id are kept. A later RibbonAddGroup with the same name and
                ' page finds it and restores a real order.
                .Order = 9999 ''Indica que el grupo no existe.
                .ProgramCode = ProgramCode

                'Obtiene el Id del proceso activo.
                .Id = CInt(RibbonConfigDAL.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId))

            End With

            'Si existe, eliminar todos sus elmentos, pero no elimina el grupo.
            If RibbonEntity.Id > 0 Then
                ' Items are cleared before the order is changed, so the group is marked obsolete
                ' only once it is emptied.
                RibbonRemoveMissingItems(RibbonEntity.Id, Nothing)
                RibbonConfigDAL.RibbonUpdateOrder(RibbonEntity.Id, RibbonEntity.Order)
            End If

        End Sub

        ''' <summary>
        ''' Ribbon Get Element By Id.
        ''' </summary>
        Function RibbonGetElementById(ByVal Id As Integer) As EntityObjects.CLS_RibbonConfigurationInfo
            Try
                Return RibbonConfigDAL.RibbonGetElementById(Id)
            Catch ex As Exception
                ' Any failure is rethrown as a plain Exception carrying only the prefixed message.
                ' Callers cannot catch the original exception type.
                Throw New Exception(String.Format("RibbonGetElementById: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Ribbon Get Element Id.
        ''' </summary>
        Function RibbonGetElementId(ByVal RibbonConfigurationInfo As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Try
                With RibbonConfigurationInfo
                    Return CInt(RibbonConfigDAL.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId))
                End With
            Catch ex As Exception
                Throw New Exception(String.Format("RibbonGetElementId: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Find ProgramCode Item.
        ''' </summary>
        Function FindProgramCodeItem(ByVal ItemId As Integer) As String
            Try
                Return RibbonConfigDAL.FindProgramCodeItem(ItemId)
            Catch ex As Exception
                Throw New Exception(String.Format("FindProgramCodeItem: {0}", ex.Message))
            End Try
        End Function


        ''' <summary>
        ''' Save.
        ''' </summary>
        Function SaveParents(ByVal RibbonConfigurationInfo As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Try
                ' A Nothing argument returns 0 without calling the data layer. Id greater than 0
                ' updates; otherwise a new parent is inserted.
                If RibbonConfigurationInfo IsNot Nothing Then
                    If RibbonConfigurationInfo.Id > 0 Then
                        Return RibbonConfigDAL.UpdateParent(RibbonConfigurationInfo)
                    Else
                        Return RibbonConfigDAL.InsertParent(RibbonConfigurationInfo)
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Save: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' SaveChild.
        ''' </summary>
        Function SaveChild(ByVal RibbonConfigurationInfo As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Try
                ' Unlike SaveParents, a Nothing argument is not checked. The resulting error is
                ' rethrown with the "SaveChild:" prefix.
                If RibbonConfigurationInfo.Id > 0 Then
                    Return RibbonConfigDAL.UpdateChild(RibbonConfigurationInfo)
                Else
                    Return InsertChild(RibbonConfigurationInfo)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("SaveChild: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Ribbon Remove Items.
        ''' </summary>
        Sub RibbonRemoveItems(ByVal ListItems As List(Of Integer))
            Try
                ' A Nothing or empty list does nothing and makes no data-layer call.
                If ListItems IsNot Nothing AndAlso ListItems.Count > 0 Then
                    RibbonConfigDAL.RibbonRemoveItems(ListItems)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("RibbonRemoveItems: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' RibbonRemoveItems.
        ''' </summary>
        Sub RibbonRemoveItems(ByVal PrograCode As String, ByVal ListItems As List(Of Integer))
            Try
                ' A Nothing or empty list does nothing, whatever the program code.
                If ListItems IsNot Nothing AndAlso ListItems.Count > 0 Then
                    RibbonConfigDAL.RibbonRemoveItems(PrograCode, ListItems)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("RibbonRemoveItems: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' RibbonRemoveEmtyPagesAndGroups.
        ''' </summary>
        Sub RibbonRemoveEmtyPagesAndGroups()
            Try
                RibbonConfigDAL.RibbonRemoveEmtyPagesAndGroups()
            Catch ex As Exception
                Throw New Exception(String.Format("RibbonRemoveEmtyPagesAnnGroups: {0}", ex.Message))
            End Try
        End Sub

#End Region

#End Region

    End Class

End Namespace
