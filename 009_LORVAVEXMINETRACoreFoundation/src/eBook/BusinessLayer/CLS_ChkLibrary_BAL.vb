Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer
''' <summary>
''' One instance holds one copy session: the DAL connection, the source Menus and Ribbon tables, and
''' the id lists and dictionaries filled while copying. Nothing in the class clears those lists, so
''' they keep growing for the life of the instance.
''' </summary>
Public Class CLS_ChkLibrary_BAL

    ''' <summary>
    ''' Every table-name lookup in this class goes through this one DAL instance. The
    ''' ConnectionString property reads and writes its connection directly, and the optional
    ''' NewConnectionString arguments below are forwarded to it unchanged, as an empty string when
    ''' the caller omits them.
    ''' </summary>
    Dim ChkLibraryDAL As New CLS_ChkLibrary_DAL
    Dim ListOrderByGroup As New Dictionary(Of Integer, Dictionary(Of Integer, String))

    Dim _ListPageSort As List(Of String)
    Public Property ConnectionString As String
        Get
            Return ChkLibraryDAL.ConnectionString
        End Get
        Set(value As String)
            ChkLibraryDAL.ConnectionString = value
        End Set
    End Property
    Public Property ListPageSort As List(Of String)
        Get
            Return _ListPageSort
        End Get
        Set(value As List(Of String))
            _ListPageSort = value
        End Set
    End Property
    ''' <summary>
    ''' Source menu rows, set by the caller before SaveMenu runs. GetCodeMenu reads their ID,
    ''' ParentId and KeyCode columns; if this is Nothing, GetCodeMenu fails and the error comes back
    ''' with its prefix.
    ''' </summary>
    Public Property Menus As DataTable
    ''' <summary>
    ''' Source ribbon rows, read by OrderGroup and both OrderPage overloads through the Id,
    ''' ParentId, ItemType, Order and Description columns. When it is Nothing or empty, those
    ''' methods return 0 or Nothing and do not fail.
    ''' </summary>
    Public Property Ribbon As DataTable
    ''' <summary>
    ''' Target menu ids grouped by program code, filled by SaveMenuUpdateId and read by
    ''' RemoveMenuItems. An entry with no program code is filed under the key "0".
    ''' </summary>
    Public Property MenuParentId As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Target ribbon ids grouped by program code, filled by SaveRibbonUpdateId for each copied item
    ''' and read by RemoveRibbonItems. An empty code is filed under "0".
    ''' </summary>
    Public Property RibbonParentId As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Every target menu id that SaveMenu created or reused, ancestors included, each one once.
    ''' DeleteMenu passes the whole list to the menu layer.
    ''' </summary>
    Public ListMenuId As New List(Of Integer)
    ''' <summary>
    ''' Every target ribbon id written by SaveRibbon, parents included, each one once. DeleteRibbon
    ''' passes the whole list to RibbonRemoveItems.
    ''' </summary>
    Public ListRibbonId As New List(Of Integer)

    ''' <summary>
    ''' Like the other wrappers here, it rethrows any failure as a new Exception whose message
    ''' starts with the method name. A nested failure therefore surfaces as a chain such as
    ''' "SaveMenu: CreateElement: GetOrCreateBook: ...". Only the message survives, not the inner
    ''' exception or its stack trace.
    ''' </summary>
    Public Function ExistTableName(TableName As String, Optional NewConnectionString As String = "") As Boolean
        Try
            Return ChkLibraryDAL.ExistTableName(TableName, NewConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("ExistTableName: {0}", ex.Message))
        End Try
    End Function

    Public Function ExecuteQuery(SQL As String) As String
        Try
            Return ChkLibraryDAL.GetHeaderTableName(SQL, "")
        Catch ex As Exception
            Throw New Exception(String.Format("ExecuteQuery: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object, and callers convert the result with
    ''' CStr or by assigning it to a String. Callers pass a book name or a table name and use the
    ''' returned string as a table name in SQL or in a help's TableName.
    ''' </summary>
    Public Function GetHeaderTableName(SQL As String, Optional NewConnectionString As String = "")
        Try
            Return ChkLibraryDAL.GetHeaderTableName(SQL, NewConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("GetHeaderTableName: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Detail-table counterpart of GetHeaderTableName, used for DBDET tokens. It is also untyped,
    ''' so it returns Object.
    ''' </summary>
    Public Function GetDetailtableName(SQL As String, Optional NewConnectionString As String = "")
        Try
            Return ChkLibraryDAL.GetDetailtableName(SQL, NewConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("GetHeaderTableName: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies a report into the target under NewReportName and returns the id that
    ''' CLS_ReportBAL.CopyReport gives back. An empty NewConnectionString makes source and target
    ''' the same database. The help links on the report variables are remapped first: each help is
    ''' matched in the target by Description and, when there is no match, saved there with its Id
    ''' reset to 0. There is no Try here, so failures reach the caller without a CopyReport prefix.
    ''' </summary>
    Public Function CopyReport(ReportId As Integer, NewReportName As String, NewConnectionString As String, SQL As String, overwrite As Boolean) As Integer
        'Obtiene la información del reporte
        If String.IsNullOrEmpty(NewConnectionString) Then NewConnectionString = ConnectionString
        Dim _reportBal = New CLS_ReportBAL With {.ConnectionString = ConnectionString}
        Dim reportInfo = _reportBal.GetReport(ReportId)
        Dim variables = _reportBal.GetReportVariables(ReportId)
        If variables IsNot Nothing AndAlso variables.Count > 0 Then
            Dim CLS_HELP As New CLS_HELP With {.ConnectionString = ConnectionString}
            Dim CLS_HELP_NEW As New CLS_HELP With {.ConnectionString = NewConnectionString}
            For Each Variable In variables
                ' A HelpId of 0 or less means no help is linked, so those variables are copied as
                ' they are.
                If Variable.HelpId > 0 Then
                    Dim Ayuda = CLS_HELP.GetHelp(Variable.HelpId)
                    Variable.HelpId = CLS_HELP_NEW.GetHelpId(Ayuda.Description)
                    If Variable.HelpId <= 0 Then
                        Ayuda.Id = 0
                        Variable.HelpId = CLS_HELP_NEW.Save(Ayuda)
                    End If
                End If
            Next
        End If
        If reportInfo IsNot Nothing AndAlso reportInfo.Id > 0 Then
            _reportBal = New CLS_ReportBAL With {.ConnectionString = NewConnectionString}
            If overwrite Then
                reportInfo.SQLStatement = SQL
            Else
                reportInfo.SQLStatement = ReplaceSQLBooks(reportInfo.SQLStatement)
            End If
            ' The Id is cleared so the copy does not carry the source database's id into the
            ' target.
            reportInfo.Id = 0
            Return _reportBal.CopyReport(reportInfo, variables, NewReportName)
        Else
            Throw New Exception("El reporte especificado no existe.")
        End If

    End Function

    ''' <summary>
    ''' Uses the same help remapping as CopyReport. The report is then saved in the target under
    ''' NewReportId with the caller's SQL, not with a cleared Id, and the result of Save is
    ''' returned.
    ''' </summary>
    Public Function UpdateReport(ReportId As Integer, NewReportId As Integer, SQL As String, NewConnectionString As String) As Integer
        Try
            If String.IsNullOrEmpty(NewConnectionString) Then NewConnectionString = ConnectionString
            Dim _reportBal = New CLS_ReportBAL With {.ConnectionString = ConnectionString}
            Dim reportInfo = _reportBal.GetReport(ReportId)
            Dim variables = _reportBal.GetReportVariables(ReportId)
            If variables IsNot Nothing AndAlso variables.Count > 0 Then
                Dim CLS_HELP As New CLS_HELP With {.ConnectionString = ConnectionString}
                Dim CLS_HELP_NEW As New CLS_HELP With {.ConnectionString = NewConnectionString}
                For Each Variable In variables
                    If Variable.HelpId > 0 Then
                        Dim Ayuda = CLS_HELP.GetHelp(Variable.HelpId)
                        Variable.HelpId = CLS_HELP_NEW.GetHelpId(Ayuda.Description)
                        If Variable.HelpId <= 0 Then
                            Ayuda.Id = 0
                            Variable.HelpId = CLS_HELP_NEW.Save(Ayuda)
                        End If
                    End If
                Next
            End If
            If reportInfo IsNot Nothing AndAlso reportInfo.Id > 0 Then
                _reportBal = New CLS_ReportBAL With {.ConnectionString = NewConnectionString}
                reportInfo.Id = NewReportId
                reportInfo.SQLStatement = SQL
                Return _reportBal.Save(reportInfo, variables)
            Else
                Throw New Exception("El reporte especificado no existe.")
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("UpdateReport: {0}", ex.Message))
        End Try
    End Function

    Public Function ReplaceSQLBooks(SQLFileText As String) As String
        Try
            Dim SQLFile As String = SQLFileText
            If SQLFileText.Contains("/*#BOOKS#") AndAlso SQLFileText.Contains("#BOOKS#*/") Then
                ' 9 is the length of the opening marker, so indiceInicio is the first character
                ' after it. principal spans from the opening marker through the 9-character
                ' closing marker.
                Dim indiceInicio = SQLFileText.IndexOf("/*#BOOKS#") + 9
                Dim indiceFin = SQLFileText.IndexOf("#BOOKS#*/")
                Dim principal = SQLFileText.Substring(SQLFileText.IndexOf("/*#BOOKS#"), indiceFin + 9 - SQLFileText.IndexOf("/*#BOOKS#")).Trim
                SQLFileText = SQLFileText.Substring(indiceInicio, indiceFin - indiceInicio).Trim
                SQLFile = SQLFile.Replace(principal, "")
                For Each item In SQLFileText.Split(",")
                    If String.IsNullOrEmpty(item.Trim) Then Continue For
                    Dim oldBookName As String = String.Empty
                    Dim BookType = String.Empty
                    If item.Contains("|") Then
                        Dim splitItem = item.Trim.Split("|")
                        ' An entry with more than one pipe, or whose type contains neither DBENC
                        ' nor DBDET, leaves oldBookName empty and ends in the not-found exception
                        ' below. The type is upper-cased before it is tested and used as the
                        ' replacement token.
                        If splitItem.Count = 2 Then
                            BookType = splitItem(1).Trim.ToUpper()
                            If BookType.Contains("DBENC") Then
                                oldBookName = GetHeaderTableName(splitItem(0).Trim.Replace("<", "").Replace(">", ""))
                            End If
                            If BookType.Contains("DBDET") Then
                                oldBookName = GetDetailtableName(splitItem(0).Trim.Replace("<", "").Replace(">", ""))
                            End If
                        End If
                    Else
                        ' A bare entry serves as both the token and the lookup name. When it
                        ' contains neither DBENC nor DBDET, it is still resolved as a header
                        ' table.
                        BookType = item.Trim
                        If BookType.Contains("DBENC") Then
                            oldBookName = GetHeaderTableName(item.Trim.Replace("<", "").Replace(">", ""))
                        ElseIf BookType.Contains("DBDET") Then
                            oldBookName = GetDetailtableName(item.Trim.Replace("<", "").Replace(">", ""))
                        Else
                            oldBookName = GetHeaderTableName(item.Trim.Replace("<", "").Replace(">", ""))
                        End If
                    End If
                    ' An unresolved entry stops the whole rewrite, and none of the replacements
                    ' already made are returned.
                    If Not String.IsNullOrEmpty(oldBookName) Then
                        SQLFile = SQLFile.Replace(BookType, oldBookName)
                    Else
                        Throw New Exception(String.Format("No se encontró el Book: {0}", item))
                    End If
                Next
                Return principal & SQLFile
            End If
            Return SQLFileText
        Catch ex As Exception
            Throw New Exception(String.Format("ReplaceBooks: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies one menu entry into the target, along with the ancestors it hangs from, and returns
    ''' its target id. It returns 0 when the program the entry belongs to is not registered in the
    ''' target (VerifySatellite), and nothing is written in that case. With VerifyMenu False, only
    ''' the direct parent is carried over. Every id written is recorded in ListMenuId, and Menus
    ''' must hold the source rows for GetCodeMenu. Untyped, so the result is Object.
    ''' </summary>
    Public Function SaveMenu(MenuId As Integer, OldConfig99Info As CLS_Config99, NewConfig99Info As CLS_Config99, Overwrite As Boolean, Optional VerifyMenu As Boolean = True)
        Try
            Dim MenuBAL As New CLS_MENU With {.ConnectionString = OldConfig99Info.WelraviaConnectionString}
            Dim item = MenuBAL.GetEntityObject(MenuId)
            Dim Parents As New List(Of Welravia.EntityObjects.CLS_MenuInfo)
            Dim pcode = String.Empty
            If VerifyMenu Then
                If item IsNot Nothing Then
                    Dim element = item
                    ' The walk goes on until the parent lookup yields an Id of 0 or less. The
                    ' program-code test reads item.ProgramCode, which the loop never changes, so
                    ' each ancestor with a code overwrites pcode and the topmost one wins.
                    While element.Id > 0
                        element = MenuBAL.GetEntityObject(element.ParentId)
                        If element.Id > 0 Then
                            Parents.Add(element)
                            If String.IsNullOrEmpty(item.ProgramCode) AndAlso
                                    Not String.IsNullOrEmpty(element.ProgramCode) Then pcode = element.ProgramCode
                        End If
                    End While
                End If
                ' Reversed so the list runs root first, which is the order the recreation loop
                ' below needs.
                Parents.Reverse()
            Else
                Dim element = MenuBAL.GetEntityObject(item.ParentId)
                If element IsNot Nothing AndAlso element.Id > 0 Then
                    Parents.Add(element)
                    If String.IsNullOrEmpty(item.ProgramCode) AndAlso
                                    Not String.IsNullOrEmpty(element.ProgramCode) Then pcode = element.ProgramCode
                End If
            End If
            ' A program code found on an ancestor must exist in the target, or 0 is returned
            ' before anything is written. Without one, the code FindProgramCodeItem finds for the
            ' parent is checked the same way, and an empty result lets the copy go ahead.
            If Not String.IsNullOrEmpty(pcode) Then
                If Not VerifySatellite(pcode, NewConfig99Info) Then Return 0
            Else
                If item.ParentId > 0 Then
                    Dim SatItem = MenuBAL.FindProgramCodeItem(item.ParentId)
                    If Not String.IsNullOrEmpty(SatItem) Then
                        If Not VerifySatellite(SatItem, NewConfig99Info) Then Return 0
                    End If
                End If
            End If
            Dim NewParentId = 0
            ' Example: for the source chain Root(5) > Sub(9) > item, Root is saved with ParentId 0
            ' and gets, say, target id 40. Sub is then saved with ParentId 40 and gets 41, and the
            ' item is attached under 41. The source ancestor objects are changed in place.
            For Each Parent In Parents
                Parent.ParentId = NewParentId
                NewParentId = CreateOrUpdateMenuItem(Parent, OldConfig99Info, NewConfig99Info, Overwrite)
                MenusItemsUpdate(NewParentId)
            Next
            ' GetCodeMenu must run before ParentId is replaced, because it looks up the siblings
            ' in the source Menus table by the old parent id.
            item.Code = GetCodeMenu(item.ParentId, item.Id, item.ProgramCode)
            item.ParentId = NewParentId
            ' The item takes the code inherited from an ancestor, or an empty string when none was
            ' taken.
            item.ProgramCode = pcode
            Dim id = CreateOrUpdateMenuItem(item, OldConfig99Info, NewConfig99Info, Overwrite)
            MenusItemsUpdate(id)
            Return id
        Catch ex As Exception
            Throw New Exception(String.Format("SaveMenu: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Writes one menu entry and its option to the target and returns the saved id; Nothing or a
    ''' non-positive Id gives 0. An entry the target already has, as found by GetEntityObject on the
    ''' info, is returned as it is unless OverWrite is set. Otherwise MenuInfo.Id becomes the target
    ''' id, and an active entry gets the first option of its source entry rewritten for the target:
    ''' ProjectId, option Id and linked object. Inactive entries are saved with no option.
    ''' </summary>
    Public Function CreateOrUpdateMenuItem(MenuInfo As Welravia.EntityObjects.CLS_MenuInfo, OldConfig99Info As CLS_Config99, NewConfig99Info As CLS_Config99, OverWrite As Boolean) As Integer
        If MenuInfo Is Nothing OrElse MenuInfo.Id <= 0 Then Return 0
        Dim MenuBAL As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
        Dim MenuIdInNewDB As Integer = MenuBAL.GetEntityObject(MenuInfo)
        If Not OverWrite AndAlso MenuIdInNewDB > 0 Then Return MenuIdInNewDB

        '------------------------ Obtiene los Elementos HIJOS de la tabla MENU en la DB Anterior
        Dim MenuBALInOldDB As New CLS_MENU_FILE With {
            .ConnectionString = OldConfig99Info.WelraviaConnectionString
        }
        ' The options of the source entry; only the first of them is carried over below.
        Dim MenuInfoListInOldDB = MenuBALInOldDB.FindBy(New Welravia.EntityObjects.CLS_MenuOptionInfo With {
                                                       .MenuId = MenuInfo.Id
                                                       }, True)

        '------------------------ Obtiene los Elementos HIJOS de la tabla MENU en la DB Nueva
        MenuBALInOldDB = New CLS_MENU_FILE With {
            .ConnectionString = NewConfig99Info.WelraviaConnectionString
        }
        Dim ChilOfMenuInNewDB As Welravia.EntityObjects.CLS_MenuOptionInfo
        ChilOfMenuInNewDB = Nothing
        If MenuInfo.Id > 0 Then
            ' Read before MenuInfo.Id is overwritten on the next line. The Id of the target's
            ' option is handed to the copied option so the save below addresses that record.
            ChilOfMenuInNewDB = MenuBALInOldDB.GetMenuOption(MenuIdInNewDB)
        End If
        MenuInfo.Id = MenuIdInNewDB
        Dim option99Info As Welravia.EntityObjects.CLS_MenuOptionInfo =
                    Nothing

        If MenuInfo.IsActive = True Then
            Dim MenuFileBAL = New CLS_MENU_FILE With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            If MenuInfoListInOldDB IsNot Nothing AndAlso MenuInfoListInOldDB.Count > 0 Then
                option99Info = MenuInfoListInOldDB(0)
                ' Two parameter forms are handled, [ProjectId="x"] and a bare ProjectId="x". The
                ' old pair is cut out and a new one with the target ProjectCode is appended at the
                ' end. Example: for A=1[ProjectId="P1"]B=2 with target code P2, the end search
                ' starts 12 characters after [ProjectId=" (the length of that prefix) and finds
                ' "]. The whole bracket is removed, giving A=1B=2[ProjectId="P2"]. The bare form
                ' uses 11, the prefix length without the bracket.
                If option99Info.Parameters.Contains("[ProjectId=") Then
                    Dim StartProjectLocation = option99Info.Parameters.IndexOf("[ProjectId=""")
                    Dim FinalProjectLocation = option99Info.Parameters.IndexOf("""]", StartProjectLocation + 12)
                    option99Info.Parameters = option99Info.Parameters.Remove(StartProjectLocation, FinalProjectLocation + 2 - StartProjectLocation)
                    option99Info.Parameters &= "[ProjectId=""" & NewConfig99Info.ProjectCode & """]"
                ElseIf option99Info.Parameters.Contains("ProjectId=") Then
                    Dim StartProjectLocation = option99Info.Parameters.IndexOf("ProjectId=""")
                    Dim FinalProjectLocation = option99Info.Parameters.IndexOf(""""c, StartProjectLocation + 11)
                    option99Info.Parameters = option99Info.Parameters.Remove(StartProjectLocation, FinalProjectLocation + 1 - StartProjectLocation)
                    option99Info.Parameters &= "ProjectId=""" & NewConfig99Info.ProjectCode & """"
                End If
                option99Info.Id = 0
                If ChilOfMenuInNewDB IsNot Nothing Then
                    option99Info.Id = ChilOfMenuInNewDB.Id
                End If

                ' CreateElement must come first. It copies the linked object and stores the target
                ' id in LongDescription, which GetParameters then copies into Parameters for
                ' object-backed types.
                option99Info.LongDescription = CreateElement(option99Info, OldConfig99Info, NewConfig99Info, OverWrite)
                option99Info.Parameters = GetParameters(option99Info)
            End If
        End If
        Return MenuBAL.SaveItem(MenuInfo, option99Info)
    End Function

    Public Sub RemoveMissingItemMenu(ListItems As List(Of Integer), NewConfig99Info As CLS_Config99)
        Try
            Dim MenuBAL As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            ' Nothing or an empty list returns without calling RemoveMissingItem.
            If ListItems Is Nothing OrElse ListItems.Count = 0 Then Return
            MenuBAL.RemoveMissingItem(ListItems)
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItems: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Decides what the option's Parameters should hold after a copy. For EXE, WEB, WORD, ARCHIVO
    ''' and OTROS, the rewritten parameter string is kept. For every other type, unknown ones
    ''' included, it takes LongDescription, which holds the target id CreateElement stored. Type
    ''' names are compared trimmed and upper-cased.
    ''' </summary>
    Public Function GetParameters(MenuOptionInfo As Welravia.EntityObjects.CLS_MenuOptionInfo) As String
        Try
            Dim BAL As New CLS_OptionType
            Dim ItemInfo = BAL.GetEntityObject(MenuOptionInfo.ItemType)
            Select Case ItemInfo.OptionType.Trim.ToUpper
                Case "EXE", "WEB", "WORD", "ARCHIVO", "OTROS"
                    Return MenuOptionInfo.Parameters
                Case Else
            End Select
            Return MenuOptionInfo.LongDescription
        Catch ex As Exception
            Throw New Exception(String.Format("GetParameters: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies one ribbon element into the target and returns its target id. It returns 0 when the
    ''' element is missing, when its program is not registered in the target, or when the element is
    ''' a page without a program code of its own. The ancestors are rebuilt root first as in
    ''' SaveMenu, with page and group Order values taken from the source Ribbon table, and every id
    ''' goes into ListRibbonId. Item ids are also filed under their program code.
    ''' </summary>
    Public Function SaveRibbon(OptionId As Integer, OldConfig99Info As CLS_Config99, NewConfig99Info As CLS_Config99, Overwrite As Boolean) As Integer
        Try
            ' The global WelraviaConnectionString is set to the source before building
            ' CLS_RibbonConfiguration, which gets no connection string of its own here.
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = OldConfig99Info.WelraviaConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration
            'Se obtiene la información de la definicion de menú
            Dim RibbonInfo = RibbonBAL.RibbonGetElementById(OptionId)
            If RibbonInfo Is Nothing Then Return 0
            ' A page with a program code skips the ancestor walk and the ListRibbonId bookkeeping
            ' entirely.
            If RibbonInfo.ItemType = TypeRibbon.Page Then
                RibbonInfo.Order = OrderPage(RibbonInfo.Id)
                If Not String.IsNullOrEmpty(RibbonInfo.ProgramCode) Then
                    If Not VerifySatellite(RibbonInfo.ProgramCode, NewConfig99Info) Then Return 0
                    Return RibbonAddPagesGroup(RibbonInfo, NewConfig99Info.WelraviaConnectionString, Overwrite)
                End If
            End If
            Dim Parents As List(Of Welravia.EntityObjects.CLS_RibbonConfigurationInfo) = New List(Of Welravia.EntityObjects.CLS_RibbonConfigurationInfo)

            'Se obtiene la opcion padre del elemento seleccionado
            Dim element = RibbonInfo
            ' Stops when RibbonGetElementById returns Nothing. Unlike SaveMenu, the test reads
            ' RibbonInfo.ProgramCode, which the first match sets, so the nearest ancestor with a
            ' code wins. Empty and whitespace-only codes both count as missing.
            While element IsNot Nothing
                element = RibbonBAL.RibbonGetElementById(element.ParentId)
                If element IsNot Nothing Then
                    Parents.Add(element)
                    If (String.IsNullOrEmpty(RibbonInfo.ProgramCode) OrElse String.IsNullOrWhiteSpace(RibbonInfo.ProgramCode)) AndAlso
                        (Not String.IsNullOrEmpty(element.ProgramCode) AndAlso Not String.IsNullOrWhiteSpace(element.ProgramCode)) Then RibbonInfo.ProgramCode = element.ProgramCode
                End If
            End While
            Parents.Reverse()
            ' Same gate as in SaveMenu. A whitespace-only code from FindProgramCodeItem is treated
            ' as no code.
            If Not String.IsNullOrEmpty(RibbonInfo.ProgramCode) Then
                If Not VerifySatellite(RibbonInfo.ProgramCode, NewConfig99Info) Then Return 0
            Else
                If RibbonInfo.ParentId > 0 Then
                    Dim pcode = RibbonBAL.FindProgramCodeItem(RibbonInfo.ParentId)
                    If Not String.IsNullOrEmpty(pcode) AndAlso Not String.IsNullOrWhiteSpace(pcode) AndAlso Not VerifySatellite(pcode, NewConfig99Info) Then Return 0
                End If
            End If
            '------------------------ Se genera el arbol de padres de la Configuración del Ribbon Old
            Dim NewParentId = 0
            ' Order is computed from the source Ribbon table with the old ParentId and Id, so it
            ' must be read before ParentId is replaced. Example: a group that is second among its
            ' source siblings with Order 10, 20 and 30 gets Order 2. From the first
            ' RibbonAddPagesGroup call on, the global Welravia connection points at the target.
            For Each Parent In Parents
                'Genera la secuencia de creacion de las paginas
                If Parent.ItemType = TypeRibbon.Page Then
                    Parent.Order = OrderPage(Parent.Id)
                End If
                If Parent.ItemType = TypeRibbon.Group Then
                    Parent.Order = OrderGroup(Parent.ParentId, Parent.Id)
                End If
                Parent.ParentId = NewParentId
                NewParentId = RibbonAddPagesGroup(Parent, NewConfig99Info.WelraviaConnectionString, Overwrite)
                RibbonItemsUpdate(NewParentId)
            Next

            ' A group is attached under the last rebuilt ancestor. An item goes through
            ' RibbonAddItem, which also copies the menu option it launches.
            If RibbonInfo.ItemType = TypeRibbon.Group Then
                RibbonInfo.Order = OrderGroup(RibbonInfo.ParentId, RibbonInfo.Id)
                RibbonInfo.ParentId = NewParentId
                Dim RibbonId = RibbonAddPagesGroup(RibbonInfo, NewConfig99Info.WelraviaConnectionString, Overwrite)
                RibbonItemsUpdate(RibbonId)
                Return RibbonId
            ElseIf RibbonInfo.ItemType = TypeRibbon.Item Then
                Dim RibbonId As Integer = RibbonAddItem(RibbonInfo, NewParentId, OldConfig99Info, NewConfig99Info, Overwrite)
                SaveRibbonUpdateId(RibbonId, RibbonInfo.ProgramCode)
                RibbonItemsUpdate(RibbonId)
                Return RibbonId
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SaveMenu: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Id is first replaced by the id of the target's matching element, or whatever
    ''' RibbonGetElementId returns when there is none. With OverWrite the element goes through
    ''' SaveParents. Otherwise a page is added by description and program code, and a group by
    ''' parent, order, description and program code.
    ''' </summary>
    Public Function RibbonAddPagesGroup(RibbonConfigurationInfo As Welravia.EntityObjects.CLS_RibbonConfigurationInfo, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            ' Leaves the global WelraviaConnectionString pointing at the target after returning.
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration
            RibbonConfigurationInfo.Id = RibbonBAL.RibbonGetElementId(RibbonConfigurationInfo)
            If OverWrite Then Return RibbonBAL.SaveParents(RibbonConfigurationInfo)
            If RibbonConfigurationInfo.ItemType = TypeRibbon.Page Then
                Return RibbonBAL.RibbonAddPage(RibbonConfigurationInfo.Descripcion, RibbonConfigurationInfo.ProgramCode)
            Else
                Return RibbonBAL.RibbonAddGroup(RibbonConfigurationInfo.ParentId,
                    RibbonConfigurationInfo.Order, RibbonConfigurationInfo.Descripcion, RibbonConfigurationInfo.ProgramCode)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("RibbonAddPages: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies one ribbon item under ParentId in the target. Its Order comes from the source Ribbon
    ''' table before ParentId changes. The menu option it launches is copied by SaveMenu without
    ''' overwrite, and that id replaces MenuOptionId so the item points at the target's copy. With
    ''' OverWrite the item goes through SaveChild; otherwise an existing match, looked up again
    ''' after MenuOptionId changed, is returned, and a new child is inserted only when there is
    ''' none. Untyped, so the result is Object.
    ''' </summary>
    Public Function RibbonAddItem(RibbonConfigurationInfo As Welravia.EntityObjects.CLS_RibbonConfigurationInfo, ParentId As Integer, OldConfig99Info As CLS_Config99, NewConfig99Info As CLS_Config99, OverWrite As Boolean)
        Try
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = OldConfig99Info.WelraviaConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration

            RibbonConfigurationInfo.Order = OrderGroup(RibbonConfigurationInfo.ParentId, RibbonConfigurationInfo.Id)
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            RibbonBAL = New CLS_RibbonConfiguration

            RibbonConfigurationInfo.ParentId = ParentId
            RibbonConfigurationInfo.Id = RibbonBAL.RibbonGetElementId(RibbonConfigurationInfo)
            Dim NewMenuId As Integer = SaveMenu(RibbonConfigurationInfo.MenuOptionId, OldConfig99Info, NewConfig99Info, False)
            RibbonConfigurationInfo.MenuOptionId = NewMenuId
            If OverWrite Then Return RibbonBAL.SaveChild(RibbonConfigurationInfo)
            Dim newchildRibbonId = RibbonBAL.RibbonGetElementId(RibbonConfigurationInfo)
            If newchildRibbonId > 0 Then Return newchildRibbonId
            Return RibbonBAL.InsertChild(RibbonConfigurationInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("RibbonAddItem: {0}", ex.Message))
        End Try
    End Function

    Public Sub RemoveMissingItems(ListItems As List(Of Integer), NewConfig99Info As CLS_Config99)
        Try
            ' Points the global Welravia connection at the target first. Nothing or an empty list
            ' then returns without calling RibbonRemoveItems.
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration
            If ListItems Is Nothing OrElse ListItems.Count = 0 Then Return
            RibbonBAL.RibbonRemoveItems(ListItems)
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItems: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of GroupId among the source ribbon rows with the given
    ''' ParentId, sorted by Order. It returns 0 when the Ribbon table is empty or the id is not
    ''' among them. Example: for siblings with Order 5, 1 and 3, the row with Order 5 gets 3.
    ''' </summary>
    Public Function OrderGroup(ParentId As Integer, GroupId As Integer) As Integer
        Try
            If Ribbon Is Nothing OrElse Ribbon.Rows.Count <= 0 Then Return 0
            Dim rows As DataRow() = Ribbon.Select(String.Format("ParentId = {0}", ParentId), "Order ASC")
            If rows IsNot Nothing AndAlso rows.Length > 0 Then
                For i = 0 To rows.Length - 1
                    If rows(i)("Id") = GroupId Then Return i + 1
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("OrderGroup: {0}", ex.Message))
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns the descriptions of all source pages (ItemType 0, the Page value of TypeRibbon) in
    ''' the order OrderPage(PageId) numbers them. Pages with a nonzero Order come first, sorted by
    ''' Order, then pages with Order 0 in table order. Returns Nothing when the Ribbon table is
    ''' empty.
    ''' </summary>
    Public Function OrderPage() As List(Of String)
        Try
            If Ribbon Is Nothing OrElse Ribbon.Rows.Count <= 0 Then Return Nothing
            Dim CopyRow As DataTable
            ' The count check comes first because CopyToDataTable throws on an empty row set. An
            ' empty selection becomes a new, empty table instead, and Merge then takes the other
            ' table's rows and schema.
            If Ribbon.Select("ItemType = 0 AND Order <> 0").Count > 0 Then
                CopyRow = Ribbon.Select("ItemType = 0 AND Order <> 0").
                    OrderBy(Function(x) x("Order")).CopyToDataTable
            Else
                CopyRow = New DataTable
            End If
            Dim DefaultRows As DataTable
            If Ribbon.Select("ItemType = 0 AND Order = 0").Count > 0 Then DefaultRows = Ribbon.Select("ItemType = 0 AND Order = 0").CopyToDataTable Else DefaultRows = New DataTable
            CopyRow.Merge(DefaultRows)
            Dim Desc As New List(Of String)
            If CopyRow IsNot Nothing AndAlso CopyRow.Rows.Count > 0 Then
                For Each item As DataRow In CopyRow.Rows
                    Desc.Add(item("Description"))
                Next
            End If

            Return Desc
        Catch ex As Exception
            Throw New Exception(String.Format("OrderPage: {0}", ex.Message))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same page ordering as the list overload and returns the 1-based position of PageId.
    ''' Example: pages A (Order 2), B (Order 0) and C (Order 1) are listed C, A, B, so A gets 2 and
    ''' B gets 3. An id that is not among the pages gives 0.
    ''' </summary>
    Public Function OrderPage(PageId As Integer) As Integer
        Try
            If Ribbon Is Nothing OrElse Ribbon.Rows.Count <= 0 Then Return 0
            Dim CopyRow As DataTable
            If Ribbon.Select("ItemType = 0 AND Order <> 0").Count > 0 Then
                CopyRow = Ribbon.Select("ItemType = 0 AND Order <> 0").
                    OrderBy(Function(x) x("Order")).CopyToDataTable
            Else
                CopyRow = New DataTable
            End If
            Dim DefaultRows As DataTable
            If Ribbon.Select("ItemType = 0 AND Order = 0").Count > 0 Then DefaultRows = Ribbon.Select("ItemType = 0 AND Order = 0").CopyToDataTable Else DefaultRows = New DataTable
            CopyRow.Merge(DefaultRows)
            Dim Desc As New List(Of String)
            If CopyRow IsNot Nothing AndAlso CopyRow.Rows.Count > 0 Then
                For Id = 0 To CopyRow.Rows.Count - 1
                    If CopyRow.Rows(Id)("Id") = PageId Then Return Id + 1
                Next
            End If
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("OrderPage: {0}", ex.Message))
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Genera un arbol de secuencias que corresponden a los codigos de la definicion de menu
    ''' </summary>
    ''' <param name="ParentId">Id del objeto de Menú a buscar</param>
    Public Function GetCodeMenu(ParentId As Integer, IdItem As Integer, ProgramCode As String) As String
        Try
            ' Rebuilds the KeyCode the item gets among its source siblings, the Menus rows with
            ' the same ParentId sorted by KeyCode. Siblings whose KeyCode ends in an upper-case
            ' letter are renumbered first: from A for top-level entries, otherwise from the
            ' parent's KeyCode plus A. Siblings ending in anything else are numbered on after
            ' them. An IdItem that was given no code raises KeyNotFoundException, which is
            ' reported with the GetCodeMenu prefix.
            Dim items As DataRow() = Menus.Select(String.Format("ParentId = {0}", ParentId), "KeyCode ASC")
            Dim Sequence As New Dictionary(Of Integer, String)  'Es el diccionario que contendrá el arbol de menús {Id del objeto, Secuencia}
            Dim LastParent As Object = Nothing
            Dim r As New System.Text.RegularExpressions.Regex("[A-Z]")
            ' Example: under a parent with KeyCode B and children BC, BE and B1, this loop gives
            ' BC the code BA and BE the code BB. The next loop then gives B1 the code BC.
            For Each Menu In items
                Dim endSequence = Menu("KeyCode").ToString.
                    Substring(Menu("KeyCode").ToString.Length - 1, 1)
                ' The pattern is case-sensitive, so only A to Z count. A lower-case or digit
                ' ending leaves the row for the second loop.
                If r.IsMatch(endSequence) Then
                    If LastParent IsNot Nothing AndAlso Not IsDBNull(LastParent) AndAlso
                        CStr(LastParent).Length > 0 Then
                        Dim arr() As Char = CStr(LastParent).ToCharArray()
                        ' The next code is the previous one with its last character advanced by
                        ' one character code, as in BA to BB.
                        arr.SetValue(Chr(Asc(CStr(LastParent)(CStr(LastParent).Length - 1)) + 1),
                                     arr.Length - 1)
                        Dim root As String = New String(arr)
                        LastParent = root
                        If Not Sequence.Keys.Contains(Menu("ID")) Then Sequence.Add(Menu("ID"), LastParent)
                    Else
                        ' If the parent row is not in Menus or has no KeyCode, no starting code is
                        ' set and the entry is recorded with Nothing.
                        If ParentId = 0 Then
                            LastParent = "A"
                        Else
                            Dim ParentInList = Menus.Select(String.Format("ID = {0}", ParentId))
                            Dim Keycode As Object = Nothing
                            If ParentInList IsNot Nothing AndAlso ParentInList.Count > 0 Then
                                Keycode = ParentInList(0)("KeyCode")
                            End If
                            If Keycode IsNot Nothing AndAlso Not IsDBNull(Keycode) AndAlso CStr(Keycode).Length > 0 Then
                                LastParent = String.Format("{0}A", Keycode)
                            End If
                        End If
                        If Not Sequence.Keys.Contains(Menu("ID")) Then Sequence.Add(Menu("ID"), LastParent)
                    End If
                End If
            Next

            ' Runs after the letter loop so these entries continue from the last letter code. When
            ' no entry got a starting code, nothing is added here.
            For Each ItemMenu In items
                Dim endSequence = ItemMenu("KeyCode").ToString.
                    Substring(ItemMenu("KeyCode").ToString.Length - 1, 1)
                If Not r.IsMatch(endSequence) Then
                    If LastParent IsNot Nothing AndAlso Not IsDBNull(LastParent) AndAlso
                        CStr(LastParent).Length > 0 Then
                        Dim arr() As Char = CStr(LastParent).ToCharArray()
                        arr.SetValue(Chr(Asc(CStr(LastParent)(CStr(LastParent).Length - 1)) + 1),
                                     arr.Length - 1)
                        Dim root As String = New String(arr)
                        LastParent = root
                        If Not Sequence.Keys.Contains(ItemMenu("ID")) Then Sequence.Add(ItemMenu("ID"), LastParent)
                    End If
                End If
            Next
            Return Sequence(IdItem)
        Catch ex As Exception
            Throw New Exception(String.Format("GetCodeMenu: {0}", ex.Message))
        End Try
    End Function

    '''<summary>Crear o Actualizar el elemento</summary>
    ''' <param name="MenuOptionInfo">Información del Menú</param>
    ''' <param name ="OldConnectionString">Configuración de la base de datos anterior</param>
    ''' <param name ="NewConnectionString">Configuración de la base de datos nueva</param>
    ''' <param name ="OverWrite">1 Actualizar; 0 No Actualizar</param>
    ''' <returns>Id del elemento</returns>
    Private Function CreateElement(MenuOptionInfo As Welravia.EntityObjects.CLS_MenuOptionInfo, OldConnectionString As CLS_Config99, NewConnectionString As CLS_Config99, Optional OverWrite As Boolean = False) As Integer
        Try
            Dim BAL As New CLS_OptionType
            Dim ItemInfo = BAL.GetEntityObject(MenuOptionInfo.ItemType)
            ' LongDescription must parse as an integer for every type except PROC and INTEGRADOR.
            ' Those two fall back to ShortDescription and FileFullPath when it is not numeric.
            ' LISTA works on the Welravia databases and the rest on the System databases. BOOK,
            ' VISTA, INTEGRADOR, CICLOFIRMAS and LISTA are never overwritten from this path, and
            ' unknown types give 0.
            Select Case ItemInfo.OptionType.Trim.ToUpper
                Case "BOOK"
                    Return GetOrCreateBook(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, False)
                Case "VISTA"
                    Return GetOrCreateView(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, False)
                Case "SUBSET"
                    Return GetOrCreateDefaultSubset(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, OverWrite)
                Case "REPORTE"
                    Return GetOrCreateReport(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, OverWrite)
                Case "OLAPCUBE"
                    Return GetOrCreateCube(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, OverWrite)
                Case "PROC"
                    If Not String.IsNullOrEmpty(MenuOptionInfo.LongDescription) AndAlso IsNumeric(MenuOptionInfo.LongDescription) Then
                        Return GetOrCreateProcedure(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, OverWrite)
                    Else
                        Return GetOrCreateProcedure(MenuOptionInfo.ShortDescription, OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, OverWrite)
                    End If
                Case "INTEGRADOR"
                    If Not String.IsNullOrEmpty(MenuOptionInfo.LongDescription) AndAlso IsNumeric(MenuOptionInfo.LongDescription) Then
                        Return GetOrCreateIntegrador(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, False)
                    Else
                        Return GetOrCreateIntegrador(MenuOptionInfo.FileFullPath, OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, False)
                    End If
                Case "CICLOFIRMAS"
                    Return GetOrCreateCicloFirmas(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.SystemConnectionString, NewConnectionString.SystemConnectionString, False)
                Case "LISTA"
                    Return GetOrCreateTaskList(Integer.Parse(MenuOptionInfo.LongDescription), OldConnectionString.WelraviaConnectionString, NewConnectionString.WelraviaConnectionString, False)
                Case Else
            End Select
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("CreateElement: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Integer-id variant, used by GetOrCreateDefaultSubset to copy a subset's source objects.
    ''' Connection strings go straight to every copier, LISTA included, and that caller leaves
    ''' OverWrite at its default of False. Its fixed flags differ from the menu variant: PROC is
    ''' copied without overwrite and INTEGRADOR with overwrite.
    ''' </summary>
    Private Function CreateElement(ItemType As Integer, IdElement As Integer, OldConnectionString As String, NewConnectionString As String, Optional OverWrite As Boolean = False) As Integer
        Try
            Dim BAL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_OptionType
            Dim ItemInfo = BAL.GetEntityObject(ItemType)
            Select Case ItemInfo.OptionType.Trim.ToUpper
                Case "BOOK"
                    Return GetOrCreateBook(IdElement, OldConnectionString, NewConnectionString, False)
                Case "VISTA"
                    Return GetOrCreateView(IdElement, OldConnectionString, NewConnectionString, False)
                Case "SUBSET"
                    Return GetOrCreateDefaultSubset(IdElement, OldConnectionString, NewConnectionString, OverWrite)
                Case "REPORTE"
                    Return GetOrCreateReport(IdElement, OldConnectionString, NewConnectionString, OverWrite)
                Case "OLAPCUBE"
                    Return GetOrCreateCube(IdElement, OldConnectionString, NewConnectionString, OverWrite)
                Case "CICLOFIRMAS"
                    Return GetOrCreateCicloFirmas(IdElement, OldConnectionString, NewConnectionString, False)
                Case "PROC"
                    Return GetOrCreateProcedure(IdElement, OldConnectionString, NewConnectionString, False)
                Case "INTEGRADOR"
                    Return GetOrCreateIntegrador(IdElement, OldConnectionString, NewConnectionString, True)
                Case "LISTA"
                    Return GetOrCreateTaskList(IdElement, OldConnectionString, NewConnectionString, OverWrite)
                Case Else
            End Select
            Return 0
        Catch ex As Exception
            Throw New Exception(String.Format("CreateElement: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Page, Group and Item take the values 0, 1 and 2. The OrderPage filters on ItemType = 0 rely
    ''' on Page being 0.
    ''' </summary>
    Public Enum TypeRibbon
        Page
        Group
        Item
    End Enum

    ''' <summary>
    ''' Matches the integrator in the target by Clave. Its book is copied without overwrite, and
    ''' BookId is rewritten before the existence check, so the book reaches the target even when the
    ''' existing integrator is returned. With OverWrite an existing match is saved over its own id;
    ''' otherwise a record is saved with Id 0. An Id of 0 or less skips everything and returns
    ''' Nothing, which an Integer caller receives as 0.
    ''' </summary>
    Private Function GetOrCreateIntegrador(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean)
        Try
            If Id > 0 Then
                Dim bal As New CLS_IntegradorConfigBAL With {.ConnectionString = OldConnectionString}
                Dim item = bal.GetEntityObject(Id)
                If item IsNot Nothing Then
                    bal = New CLS_IntegradorConfigBAL With {.ConnectionString = NewConnectionString}
                    Dim IdItem = bal.GetId(item.Clave)
                    item.BookId = GetOrCreateBook(item.BookId, OldConnectionString, NewConnectionString, False)
                    If Not OverWrite AndAlso IdItem > 0 Then Return IdItem
                    If OverWrite AndAlso IdItem > 0 Then
                        item.Id = IdItem
                        Return bal.Save(item)
                    Else
                        item.Id = 0
                        Return bal.Save(item)
                    End If
                Else
                    Throw New Exception(String.Format("GetOrCreateIntegrador: No se encontró la información del Integrador {0}", Id))
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateIntegrador: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Same steps as the Id overload, but the source integrator is found by name; CreateElement
    ''' passes FileFullPath here. An empty name returns Nothing.
    ''' </summary>
    Private Function GetOrCreateIntegrador(Name As String, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean)
        Try
            If Not String.IsNullOrEmpty(Name) Then
                Dim bal As New CLS_IntegradorConfigBAL With {.ConnectionString = OldConnectionString}
                Dim item = bal.GetEntityObject(Name)
                If item IsNot Nothing Then
                    bal = New CLS_IntegradorConfigBAL With {.ConnectionString = NewConnectionString}
                    Dim IdItem = bal.GetId(item.Clave)
                    item.BookId = GetOrCreateBook(item.BookId, OldConnectionString, NewConnectionString, False)
                    If Not OverWrite AndAlso IdItem > 0 Then Return IdItem
                    If OverWrite AndAlso IdItem > 0 Then
                        item.Id = IdItem
                        Return bal.Save(item)
                    Else
                        item.Id = 0
                        Return bal.Save(item)
                    End If
                Else
                    Throw New Exception(String.Format("GetOrCreateIntegrador: No se encontró la información del Integrador {0}", Name))
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateIntegrador: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Name. Without OverWrite an existing cube is returned. Otherwise the
    ''' cube is saved under the target id (0 when it is absent), after its ReportSourceId is mapped
    ''' to the target's copy of that report, which is made without overwrite.
    ''' </summary>
    Private Function GetOrCreateCube(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean)
        Try
            Dim CubeBALOLD As New CLS_OLAPCube With {.ConnectionString = OldConnectionString}
            Dim CubeInfo = CubeBALOLD.GetEntityObject(Id, True)

            Dim CubeBALNew As New CLS_OLAPCube With {.ConnectionString = NewConnectionString}
            Dim newId = CubeBALNew.GetId(CubeInfo.Name)

            If Not OverWrite AndAlso newId > 0 Then Return newId

            CubeInfo.Id = newId
            CubeInfo.ReportSourceId = GetOrCreateReport(CubeInfo.ReportSourceId, OldConnectionString, NewConnectionString, False)
            Return CubeBALNew.Save(CubeInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateCube: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies a book definition by id and returns the target id. An id of 0 or less gives 0, and a
    ''' book or template missing in the source throws. The target book is matched by Name, and
    ''' without OverWrite an existing one is returned. Otherwise the source book takes the target id
    ''' (0 when absent), the source template's Id is cleared, and the target's own template is
    ''' reused when the target book has one. The id VerifyBookStruct returns is passed back.
    ''' </summary>
    Private Function GetOrCreateBook(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim BookBal As New CLS_Book With {.ConnectionString = OldConnectionString}
            Dim BookInfo = BookBal.GetBook(Id)
            If BookInfo Is Nothing OrElse Not BookInfo.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración del Book [{0}]", Id))
            Dim oBookTemplate = New CLS_Template(BookInfo.Id)
            If oBookTemplate Is Nothing OrElse Not oBookTemplate.Id > 0 Then Throw New Exception(String.Format("No se encontró el template del Book [{0}]", BookInfo.Id))
            BookBal = New CLS_Book With {.ConnectionString = NewConnectionString}
            Dim bookeId = BookBal.GetId(BookInfo.Name)
            If Not OverWrite AndAlso bookeId > 0 Then Return bookeId
            BookInfo.Id = bookeId
            oBookTemplate.Id = 0
            Dim template = New CLS_Template(bookeId)
            If template IsNot Nothing AndAlso template.Id > 0 Then
                BookInfo.TemplateId = template.Id
            End If
            Dim StructUpdated As Boolean
            Return BookBal.VerifyBookStruct(BookInfo, oBookTemplate, StructUpdated)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateBook: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Name-based twin of the id overload, used by GetReportString with the book names it
    ''' collected. An empty name gives 0, and the source template is looked up by the found book's
    ''' id.
    ''' </summary>
    Private Function GetOrCreateBook(BookName As String, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If String.IsNullOrEmpty(BookName) Then Return 0
            Dim BookBal As New CLS_Book With {.ConnectionString = OldConnectionString}
            Dim BookInfo = BookBal.GetBook(BookName)
            If BookInfo Is Nothing OrElse Not BookInfo.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración del Book [{0}]", BookName))
            Dim oBookTemplate = New CLS_Template(BookInfo.Id)
            If oBookTemplate Is Nothing OrElse Not oBookTemplate.Id > 0 Then Throw New Exception(String.Format("No se encontró el template del Book [{0}]", BookInfo.Id))
            BookBal = New CLS_Book With {.ConnectionString = NewConnectionString}
            Dim bookeId = BookBal.GetId(BookName)
            If Not OverWrite AndAlso bookeId > 0 Then Return bookeId
            BookInfo.Id = bookeId
            oBookTemplate.Id = 0
            Dim template = New CLS_Template(bookeId)
            If template IsNot Nothing AndAlso template.Id > 0 Then
                BookInfo.TemplateId = template.Id
            End If
            Dim StructUpdated As Boolean
            Return BookBal.VerifyBookStruct(BookInfo, oBookTemplate, StructUpdated)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateBook: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies a view, matched by Description, together with its parent template view and its book.
    ''' The global System connection is on the source while the views load and on the target from
    ''' the lookups onward. Without OverWrite an existing view is returned. Otherwise the template
    ''' is reused by description or saved first, the book id is mapped, and the source view object,
    ''' now carrying target ids and connection, is saved. Id arrives as text, and CDbl reads it for
    ''' the 0 check.
    ''' </summary>
    Private Function GetOrCreateView(Id As String, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If CDbl(Id) <= 0 Then Return 0
            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = OldConnectionString
            Dim OldView As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(Id) With {.ConnectionString = OldConnectionString}
            Dim OldViewTemplate As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(OldView.ParentTemplate) With {.ConnectionString = OldConnectionString}
            If OldView Is Nothing OrElse Not OldView.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración de la vista [{0}]", Id))
            ' Makes sure the book exists in the target before any view lookup. The id is fetched
            ' again below for the save.
            GetOrCreateBook(OldView.BookId, OldConnectionString, NewConnectionString, False)

            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = NewConnectionString
            Dim NewView As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View With {.ConnectionString = NewConnectionString}
            Dim newViewTemplateId = NewView.GetId(OldViewTemplate.Description)
            Dim newViewId = NewView.GetId(OldView.Description)
            If Not OverWrite AndAlso newViewId > 0 Then Return newViewId

            OldView.Id = newViewId

            If OldView.ParentTemplate > 0 Then
                If newViewTemplateId > 0 Then
                    OldView.ParentTemplate = newViewTemplateId
                Else
                    OldViewTemplate.Id = 0
                    OldViewTemplate.ConnectionString = NewConnectionString
                    OldViewTemplate.BookId = GetOrCreateBook(OldViewTemplate.BookId, OldConnectionString, NewConnectionString, False)
                    OldViewTemplate.Save()
                    ' The saved template's target id is read back by its Description.
                    OldView.ParentTemplate = NewView.GetId(OldViewTemplate.Description)
                End If
            End If

            If OldView.BookId > 0 Then
                OldView.BookId = GetOrCreateBook(OldView.BookId, OldConnectionString, NewConnectionString, False)
            End If
            OldView.ConnectionString = NewConnectionString
            OldView.Save()
            Return OldView.Id
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateView: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Name, and without OverWrite an existing report is returned.
    ''' Otherwise each variable's help is mapped by GetOrCreateHelp with the same OverWrite. The SQL
    ''' is rewritten by GetReportString so DBENC and DBDET tokens name the target's tables, and the
    ''' report is saved under the target id, or 0 when it is absent.
    ''' </summary>
    Private Function GetOrCreateReport(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim reportBal = New CLS_ReportBAL With {.ConnectionString = OldConnectionString}
            Dim reportInfo = reportBal.GetReport(Id)
            If reportInfo Is Nothing OrElse Not reportInfo.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración del reporte [{0}]", Id))
            ' Declared As Object, so GetId and Save on it are late bound.
            Dim reportBalNew As Object = New CLS_ReportBAL With {.ConnectionString = NewConnectionString}
            Dim reportIdNew As Integer = reportBalNew.GetId(reportInfo.Name)
            If Not OverWrite AndAlso reportIdNew > 0 Then Return reportIdNew

            Dim vars = reportBal.GetReportVariables(reportInfo.Id)
            If vars IsNot Nothing AndAlso vars.Count > 0 Then
                For Each var In vars
                    If Not var.HelpId > 0 Then Continue For
                    var.HelpId = GetOrCreateHelp(var.HelpId, OldConnectionString, NewConnectionString, OverWrite)
                Next
            End If
            reportInfo.Id = reportIdNew
            reportInfo.SQLStatement = GetReportString(reportInfo.SQLStatement, OldConnectionString, NewConnectionString, True)
            reportBalNew.ConnectionString = NewConnectionString
            Return reportBalNew.Save(reportInfo, vars)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateReport: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Clave, and an existing record is always returned. A new one is
    ''' saved with Id 0 after its ReporteDevolucion and ReporteLotes report ids are mapped to target
    ''' copies made without overwrite.
    ''' </summary>
    Public Function GetOrCreateCicloFirmas(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim bal = New CLS_CicloDeFirmasBAL() With {.ConnectionString = OldConnectionString}
            Dim item = bal.GetEntityObject(Id)
            bal = New CLS_CicloDeFirmasBAL() With {.ConnectionString = NewConnectionString}
            Dim newitem = bal.GetEntityObject(item.Clave)
            If newitem IsNot Nothing AndAlso newitem.Id > 0 Then Return newitem.Id
            item.Id = 0
            item.ReporteDevolucion = GetOrCreateReport(item.ReporteDevolucion, OldConnectionString, NewConnectionString, False)
            item.ReporteLotes = GetOrCreateReport(item.ReporteLotes, OldConnectionString, NewConnectionString, False)
            Return bal.Save(item)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateCicloFirmas: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Description, and without OverWrite an existing help is returned.
    ''' Otherwise TableName is re-pointed: a DBENC or DBDET name becomes the source book name for
    ''' that numeric id (dbenc12 gives the name of book 12). Any other name goes through
    ''' GetHeaderTableName with the default connection. A non-empty result is then resolved as a
    ''' header table in the target. The filter is copied with overwrite before the save.
    ''' </summary>
    Public Function GetOrCreateHelp(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim helpBal = New CLS_HELP() With {.ConnectionString = OldConnectionString}
            Dim ayudaInfo = helpBal.GetHelp(Id)
            If ayudaInfo Is Nothing OrElse Not ayudaInfo.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración de la ayuda [{0}]", Id))
            helpBal = New CLS_HELP() With {.ConnectionString = NewConnectionString}
            Dim helpIdNew = helpBal.GetHelpId(ayudaInfo.Description)
            If Not OverWrite AndAlso helpIdNew > 0 Then Return helpIdNew
            ayudaInfo.Id = helpIdNew
            Dim bookBal = New CLS_Book() With {.ConnectionString = OldConnectionString}
            Dim tableName As String
            If ayudaInfo.TableName.ToUpper().Contains("DBENC") Or ayudaInfo.TableName.ToUpper().Contains("DBDET") Then
                tableName = bookBal.GetBookName(Convert.ToInt32(ayudaInfo.TableName.ToUpper().Replace("DBENC", "").Replace("DBDET", "")))
            Else
                tableName = GetHeaderTableName(ayudaInfo.TableName)
            End If
            If Not String.IsNullOrEmpty(tableName) Then ayudaInfo.TableName = GetHeaderTableName(tableName, NewConnectionString)
            ayudaInfo.FilterId = GetOrCreateFilter(ayudaInfo.FilterId, OldConnectionString, NewConnectionString, True)
            helpBal.Save(ayudaInfo)
            Return ayudaInfo.Id
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateHelp: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Code, and without OverWrite an existing procedure is returned.
    ''' Otherwise the procedure is saved under the target id or 0. Each of its source parameters,
    ''' loaded before the switch, is then re-parented to the saved id and copied with overwrite.
    ''' </summary>
    Public Function GetOrCreateProcedure(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim bal As New CLS_ProceduresDbBAL With {.ConnectionString = OldConnectionString}
            Dim ProcedureInfo = bal.GetEntityObjects(Id)
            Dim ProcedureParametersBal = New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}
            Dim ProcedureParameters = ProcedureParametersBal.GetEntityObjectsList(ProcedureInfo.Id)
            bal = New CLS_ProceduresDbBAL With {.ConnectionString = NewConnectionString}
            Dim newProcedureInfo = bal.GetEntityObjects(ProcedureInfo.Code)
            Dim NewId As Integer = 0

            If newProcedureInfo IsNot Nothing AndAlso ProcedureInfo.Id > 0 Then NewId = newProcedureInfo.Id

            If Not OverWrite AndAlso newProcedureInfo IsNot Nothing AndAlso newProcedureInfo.Id > 0 Then Return newProcedureInfo.Id


            ProcedureInfo.Id = NewId
            NewId = bal.Save(ProcedureInfo)

            ProcedureParametersBal = New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}
            If ProcedureParameters IsNot Nothing AndAlso ProcedureParameters.Count > 0 Then
                For Each parameter In ProcedureParameters
                    parameter.ProcedureId = NewId
                    ' ProcedureId must hold the target procedure's id before this call, because
                    ' GetOrCreateParametesProcedure matches parameters by name within that
                    ' procedure.
                    parameter.Id = GetOrCreateParametesProcedure(parameter, OldConnectionString, NewConnectionString, True)
                Next
            End If
            Return NewId
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateProcedure: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Name-based twin of the id overload: the source procedure is found by name, which
    ''' CreateElement takes from ShortDescription. The target match, save and parameter copy follow
    ''' the same steps.
    ''' </summary>
    Public Function GetOrCreateProcedure(Name As String, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            Dim bal As New CLS_ProceduresDbBAL With {.ConnectionString = OldConnectionString}
            Dim ProcedureInfo = bal.GetEntityObjectsByName(Name)
            Dim ProcedureParametersBal = New CLS_ProgramParametersBAL With {.ConnectionString = OldConnectionString}
            Dim ProcedureParameters = ProcedureParametersBal.GetEntityObjectsList(ProcedureInfo.Id)

            bal = New CLS_ProceduresDbBAL With {.ConnectionString = NewConnectionString}
            Dim newProcedureInfo = bal.GetEntityObjects(ProcedureInfo.Code)
            Dim NewId As Integer = 0

            If newProcedureInfo IsNot Nothing AndAlso ProcedureInfo.Id > 0 Then NewId = newProcedureInfo.Id

            If Not OverWrite AndAlso newProcedureInfo IsNot Nothing AndAlso newProcedureInfo.Id > 0 Then Return newProcedureInfo.Id

            ProcedureInfo.Id = NewId
            NewId = bal.Save(ProcedureInfo)
            If ProcedureParameters IsNot Nothing AndAlso ProcedureParameters.Count > 0 Then
                For Each parameter In ProcedureParameters
                    parameter.ProcedureId = NewId
                    parameter.Id = GetOrCreateParametesProcedure(parameter, OldConnectionString, NewConnectionString, True)
                Next
            End If
            Return NewId
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateProcedure: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by Name within ProcedureId, which the caller has already set to the
    ''' target procedure. Id is set to the match or 0 before the OverWrite check. A linked help is
    ''' copied with overwrite, and the result of the save is returned.
    ''' </summary>
    Public Function GetOrCreateParametesProcedure(ProgramParametersInfo As EntityObjects.InternalBooks.CLS_ProgramParametersInfo, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            Dim bal As New CLS_ProgramParametersBAL With {.ConnectionString = NewConnectionString}
            Dim newProgramParametersInfo = bal.GetEntityObjects(ProgramParametersInfo.Name, ProgramParametersInfo.ProcedureId)
            ProgramParametersInfo.Id = 0
            If newProgramParametersInfo IsNot Nothing AndAlso newProgramParametersInfo.Id > 0 Then
                ProgramParametersInfo.Id = newProgramParametersInfo.Id
            End If
            If Not OverWrite AndAlso newProgramParametersInfo IsNot Nothing AndAlso newProgramParametersInfo.Id > 0 Then Return newProgramParametersInfo.Id
            If ProgramParametersInfo.IdHelp > 0 Then
                ProgramParametersInfo.IdHelp = GetOrCreateHelp(ProgramParametersInfo.IdHelp, OldConnectionString, NewConnectionString, True)
            End If
            Return bal.Save(ProgramParametersInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateParametesProcedure: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Copies a subset and the objects it reads from, and always returns a subset with the same
    ''' Code that already exists in the target. Otherwise the filter and email template are mapped,
    ''' with the template matched by Name or saved with Id 0. Each source is looked up in the target
    ''' by type and name and created through CreateElement when missing. The subset is then saved
    ''' with Id 0.
    ''' </summary>
    Public Function GetOrCreateDefaultSubset(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            Dim SubSetBAL As Object = New InternalBooks.CLS_SubSet() With {.ConnectionString = OldConnectionString}
            Dim SubSetInfo As CLS_SubsetInfo = SubSetBAL.GetSubSetConfiguration(Id)
            Dim NewSubSetBAL As Object = New InternalBooks.CLS_SubSet() With {.ConnectionString = NewConnectionString}
            Dim OldSetInfo = NewSubSetBAL.GetSubSetConfiguration(SubSetInfo.Code)
            If OldSetInfo IsNot Nothing AndAlso OldSetInfo.Id > 0 Then Return OldSetInfo.Id
            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = OldConnectionString
            ' The names must be read here, before SourceId and SourceIdDetail are overwritten
            ' below and before GetOrCreateFilter moves the global System connection to the target.
            Dim OldSourceName As String = SubSetBAL.GetNameSource_BySourceTypeSourceName(SubSetInfo.SourceType, SubSetInfo.SourceId)
            Dim OldSourceNameDetail As String = SubSetBAL.GetNameSource_BySourceTypeSourceName(SubSetInfo.SourceTypeDetail, SubSetInfo.SourceIdDetail)

            If SubSetInfo.FilterId > 0 Then SubSetInfo.FilterId = GetOrCreateFilter(SubSetInfo.FilterId, OldConnectionString, NewConnectionString, False)

            If SubSetInfo.EmailTemplate > 0 Then
                'Registrar el Template de Email
                Dim EmailTemplateBAL As New CLS_EmailTemplate With {.ConnectionString = OldConnectionString}
                Dim EmailTemplateInfoOLD = EmailTemplateBAL.GetEmailTemplate(SubSetInfo.EmailTemplate)
                Dim NewEmailTemplateBAL As New CLS_EmailTemplate With {.ConnectionString = NewConnectionString}
                Dim ExistEmailTemplateInfoNEW = NewEmailTemplateBAL.GetEmailTemplate(EmailTemplateInfoOLD.Name)
                If ExistEmailTemplateInfoNEW IsNot Nothing AndAlso ExistEmailTemplateInfoNEW.Id > 0 Then
                    SubSetInfo.EmailTemplate = ExistEmailTemplateInfoNEW.Id
                Else
                    EmailTemplateInfoOLD.Id = 0
                    SubSetInfo.EmailTemplate = NewEmailTemplateBAL.Save(EmailTemplateInfoOLD)
                End If
            End If

            Dim NewSourceId As Integer = NewSubSetBAL.GetSourceId_BySourceTypeSourceName(SubSetInfo.SourceType, OldSourceName)
            If NewSourceId <= 0 Then
                NewSourceId = CreateElement(SubSetInfo.SourceType,
                                            SubSetInfo.SourceId,
                                            OldConnectionString,
                                            NewConnectionString)
            End If

            SubSetInfo.SourceId = NewSourceId

            ' The detail source is handled only when SourceDetail is set. Otherwise SourceIdDetail
            ' keeps the source database's id.
            If SubSetInfo.SourceDetail = True Then
                Dim NewDetailSourceId As Integer = NewSubSetBAL.GetSourceId_BySourceTypeSourceName(SubSetInfo.SourceTypeDetail, OldSourceNameDetail)
                If NewDetailSourceId <= 0 Then
                    NewDetailSourceId = CreateElement(SubSetInfo.SourceTypeDetail,
                                                SubSetInfo.SourceIdDetail,
                                                OldConnectionString,
                                                NewConnectionString)
                End If
                SubSetInfo.SourceIdDetail = NewDetailSourceId
            End If

            SubSetInfo.Id = 0
            Return NewSubSetBAL.Save(SubSetInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateDefaultSubset: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Matched in the target by FilterDescription. GetFilterId is shared and takes no connection,
    ''' so the global System connection is set to the source before the load and to the target
    ''' before each lookup. Without OverWrite an existing id is returned. Otherwise the filter's
    ''' template view is copied, FilterId is set to the match or 0, and the id is read back by
    ''' description after Save.
    ''' </summary>
    Public Function GetOrCreateFilter(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean) As Integer
        Try
            If Id <= 0 Then Return 0
            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = OldConnectionString
            Dim TemplateFiltersBal = New InternalBooks.CLS_TemplateFilters
            Dim TemplateFiltersInfo = New InternalBooks.CLS_TemplateFilters(Id)
            If TemplateFiltersInfo Is Nothing OrElse Not TemplateFiltersInfo.FilterId > 0 Then Throw New Exception(String.Format("No se encontró la configuración del filtro [{0}]", Id))

            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = NewConnectionString
            Dim FilterId As Integer = InternalBooks.CLS_TemplateFilters.GetFilterId(TemplateFiltersInfo.FilterDescription)
            If Not OverWrite AndAlso FilterId > 0 Then Return FilterId

            TemplateFiltersInfo.TemplateId = GetOrCreateView(TemplateFiltersInfo.TemplateId, OldConnectionString, NewConnectionString, False)
            TemplateFiltersInfo.FilterId = FilterId
            ' GetOrCreateView moves the global connection to the source and back while it runs.
            ' Setting it again here makes the target certain for Save.
            PROCNASA.GLOBAL.CONFIG.SystemConnectionString = NewConnectionString
            TemplateFiltersInfo.Save()
            Return InternalBooks.CLS_TemplateFilters.GetFilterId(TemplateFiltersInfo.FilterDescription)
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateFilter: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Loads the task list by id with the global Welravia connection on the source, then switches
    ''' to the target. Without OverWrite an existing id is returned. Otherwise the source object
    ''' takes the target id (0 when absent), saves itself, and its Id afterwards is returned.
    ''' Untyped, so the result is Object.
    ''' </summary>
    Public Function GetOrCreateTaskList(Id As Integer, OldConnectionString As String, NewConnectionString As String, OverWrite As Boolean)
        Try
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = OldConnectionString
            Dim Task As New Welravia.BusinessLayer.CLS_TaskList(Id)
            If Task Is Nothing OrElse Not Task.Id > 0 Then Throw New Exception(String.Format("No se encontró la configuración de la tarea [{0}]", Id))

            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConnectionString
            ' Task lists are matched by Name, against the Welravia databases.
            Dim TaskId As Integer = Task.GetTaskListId(Task.Name)

            If Not OverWrite AndAlso TaskId > 0 Then Return TaskId

            Dim NewTask As New Welravia.BusinessLayer.CLS_TaskList
            Task.Id = NewTask.GetTaskListId(Task.Name)
            PROCNASA.GLOBAL.gUsuario = PROCNASA.GLOBAL.gUsuario
            Task.SaveTaskList()
            Return Task.Id
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrCreateTaskList: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Sql upper-cased, with every key of NewNames (an upper-case table name) replaced by its value in
    ''' one pass and only as a whole word, so DBENC1 leaves DBENC12 alone and a name already replaced is
    ''' not replaced again.
    ''' </summary>
    Public Shared Function ReplaceTableNames(Sql As String, NewNames As Dictionary(Of String, String)) As String
        ' This guard is needed because with no keys the pattern would be \b()\b. That matches an
        ' empty string at every word boundary, and the lookup NewNames("") would throw.
        If NewNames.Count = 0 Then Return Sql.ToUpper()
        ' Keys are regex-escaped and matched against the upper-cased SQL, so each match is exactly
        ' a key. Example: {DBDET3: D3} turns "from dbdet3 d" into "FROM D3 D".
        Return System.Text.RegularExpressions.Regex.Replace(Sql.ToUpper(), "\b(" & String.Join("|", NewNames.Keys.Select(AddressOf System.Text.RegularExpressions.Regex.Escape)) & ")\b", Function(m As System.Text.RegularExpressions.Match) NewNames(m.Value))
    End Function


    ''' <summary>
    ''' Maps every DBENCn and DBDETn token in a report statement to the target's table for the same
    ''' book. Tokens are collected with their source book names, and each book is copied to the
    ''' target without overwrite. The target's header or detail table name for that book name then
    ''' replaces the token. Empty SQL gives Nothing.
    ''' </summary>
    Public Function GetReportString(SQL As String, OldConnectionString As String, NewConnectionString As String, CheckBook As Boolean) As String
        Try
            If String.IsNullOrEmpty(SQL) Then Return Nothing
            Dim dic = New Dictionary(Of String, String)
            Dim i = 1, n = 0
            Dim bkc = New CLS_Book With {.ConnectionString = OldConnectionString}
            ' A token ends at the next CR, LF or space, or at the end of the text. Anything else,
            ' such as a comma or parenthesis, stays in the token.
            Dim FindChars() As Char = {vbCr, vbLf, Chr(32), Chr(32)}
            While i > 0
                i = SQL.ToUpper().IndexOf("DBENC", n)
                If i > 0 Then
                    Dim k = SQL.ToUpper().IndexOfAny(FindChars, i)
                    If k < 0 Then k = SQL.Length
                    Dim table = SQL.ToUpper().Substring(i, k - i)
                    Dim id = 0
                    ' Example: in "SELECT * FROM DBENC7 WHERE X=1" the token is DBENC7, its suffix
                    ' parses as 7, and the source name of book 7 is recorded. A token written
                    ' DBENC7, with a comma leaves "7,", which does not parse, so it is skipped and
                    ' stays as written.
                    Integer.TryParse(table.Replace("DBENC", ""), id)
                    If Not String.IsNullOrEmpty(table) AndAlso id > 0 Then
                        ' Each token is resolved once, even when the statement uses it several
                        ' times.
                        If Not dic.ContainsKey(table) Then
                            Dim oldBookName = bkc.GetBookName(Convert.ToInt32(table.Replace("DBENC", "")))
                            dic.Add(table, oldBookName)
                        End If
                    End If
                    ' Scanning resumes at the token's end, so each later occurrence is visited.
                    ' The loop stops when IndexOf finds no more.
                    n = k
                End If
            End While
            i = 1 : n = 0
            While i > 0
                i = SQL.ToUpper().IndexOf("DBDET", n)
                If i > 0 Then
                    Dim k = SQL.ToUpper().IndexOfAny(FindChars, i)
                    If k < 0 Then k = SQL.Length
                    Dim table = SQL.ToUpper().Substring(i, k - i)
                    Dim id = 0
                    Integer.TryParse(table.Replace("DBDET", ""), id)
                    If Not String.IsNullOrEmpty(table) AndAlso id > 0 Then
                        If Not dic.ContainsKey(table) Then
                            Dim oldBookName = bkc.GetBookName(Convert.ToInt32(table.Replace("DBDET", "")))
                            dic.Add(table, oldBookName)
                        End If
                    End If
                    n = k
                End If
            End While
            bkc = New CLS_Book With {.ConnectionString = NewConnectionString}
            Dim newNames As New Dictionary(Of String, String)
            ' The book is copied first so that it exists in the target before its table name is
            ' looked up there.
            For Each name In dic.Keys
                GetOrCreateBook(dic(name), OldConnectionString, NewConnectionString, False)
                If name.Contains("DBENC") Then
                    newNames(name) = CStr(GetHeaderTableName(dic(name), NewConnectionString))
                Else
                    newNames(name) = CStr(GetDetailtableName(dic(name), NewConnectionString))
                End If
            Next
            ' The returned statement is upper-cased throughout, string literals included.
            Return ReplaceTableNames(SQL, newNames)
        Catch ex As Exception
            Throw New Exception(String.Format("GetReportString: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Records a target menu id once. SaveMenu calls this for the item and for each ancestor.
    ''' </summary>
    Public Sub MenusItemsUpdate(ItemId As Integer)
        Try
            If Not ListMenuId.Contains(ItemId) Then ListMenuId.Add(ItemId)
        Catch ex As Exception
            Throw New Exception(String.Format("MenusItemsUpdate: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Records a target ribbon id once. SaveRibbon calls this for every parent, group and item it
    ''' writes.
    ''' </summary>
    Public Sub RibbonItemsUpdate(ItemId As Integer)
        Try
            If Not ListRibbonId.Contains(ItemId) Then ListRibbonId.Add(ItemId)
        Catch ex As Exception
            Throw New Exception(String.Format("MenusItemsUpdate: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Points the global Welravia connection at the target, then hands every ribbon id recorded in
    ''' this session to RibbonRemoveItems.
    ''' </summary>
    Public Sub DeleteRibbon(NewConfig99Info As CLS_Config99)
        Try
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration
            RibbonBAL.RibbonRemoveItems(ListRibbonId)
        Catch ex As Exception
            Throw New Exception(String.Format("DeleteRibbon: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Points the global Welravia connection at the target before building CLS_MENU, then hands
    ''' every menu id recorded in this session to RemoveMissingItem.
    ''' </summary>
    Public Sub DeleteMenu(NewConfig99Info As CLS_Config99)
        Try
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim MenuBAL As New CLS_MENU
            MenuBAL.RemoveMissingItem(ListMenuId)
        Catch ex As Exception
            Throw New Exception(String.Format("DeleteRibbon: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Files ItemId under ProgramCode, once. An empty or Nothing code is replaced by the Integer 0,
    ''' which becomes the key "0". Example: calls with (7, "") and (7, Nothing) leave {"0": [7]},
    ''' and (8, "FIN") adds {"FIN": [8]}. Keys are compared case-sensitively.
    ''' </summary>
    Public Sub SaveMenuUpdateId(ItemId As Integer, ProgramCode As String)
        Try
            If String.IsNullOrEmpty(ProgramCode) Then ProgramCode = 0
            If MenuParentId.ContainsKey(ProgramCode) Then
                Dim ItemIdOnList = MenuParentId(ProgramCode).FindAll(Function(x) x = ItemId).Count
                If ItemIdOnList > 0 Then Return
                MenuParentId(ProgramCode).Add(ItemId)
            Else
                Dim NewParent As New List(Of Integer)
                NewParent.Add(ItemId)
                MenuParentId.Add(ProgramCode, NewParent)
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("SaveMenuUpdateId: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Ribbon counterpart of SaveMenuUpdateId, called by SaveRibbon for each copied item. It
    ''' follows the same "0" key rule and skips duplicates the same way.
    ''' </summary>
    Public Sub SaveRibbonUpdateId(ItemId As Integer, Programcode As String)
        Try
            If String.IsNullOrEmpty(Programcode) Then Programcode = 0
            If RibbonParentId.ContainsKey(Programcode) Then
                Dim ItemIdOnList = RibbonParentId(Programcode).FindAll(Function(x) x = ItemId).Count
                If ItemIdOnList > 0 Then Return
                RibbonParentId(Programcode).Add(ItemId)
            Else
                Dim NewParent As New List(Of Integer)
                NewParent.Add(ItemId)
                RibbonParentId.Add(Programcode, NewParent)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SaveRibbonUpdateId: {0}", ex.Message))
        End Try
    End Sub

    Public Sub RemoveMenuItems(NewConfig99Info As CLS_Config99)
        Try
            Dim MenuBAL As New CLS_MENU With {.ConnectionString = NewConfig99Info.WelraviaConnectionString}
            If MenuParentId Is Nothing OrElse MenuParentId.Count = 0 Then Return
            ' The loop variable holds a program code key. RemoveMissingItem gets that code
            ' together with the ids recorded for it.
            For Each ParentId In MenuParentId.Keys
                MenuBAL.RemoveMissingItem(ParentId, MenuParentId(ParentId))
            Next
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItems: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same per-code pass over the ribbon, with the global Welravia connection on the
    ''' target. RibbonRemoveEmtyPagesAndGroups runs only after all per-code removals, and not at all
    ''' when nothing was recorded.
    ''' </summary>
    Public Sub RemoveRibbonItems(NewConfig99Info As CLS_Config99)
        Try
            PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString = NewConfig99Info.WelraviaConnectionString
            Dim RibbonBAL As New CLS_RibbonConfiguration
            If RibbonParentId Is Nothing OrElse RibbonParentId.Count = 0 Then Return
            For Each Programcode In RibbonParentId.Keys
                RibbonBAL.RibbonRemoveItems(Programcode, RibbonParentId(Programcode))
            Next
            RibbonBAL.RibbonRemoveEmtyPagesAndGroups()
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItems: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the target knows the program code: first among its satellites, compared
    ''' trimmed and case-insensitively, then through the target menu's ExistProgramCode. When it is
    ''' False, SaveMenu and SaveRibbon return 0 before writing anything.
    ''' </summary>
    Public Function VerifySatellite(ProgramCode As String, NewConnectionString As CLS_Config99) As Boolean
        Try
            Dim BCSat As New Chk_Net.BusinessLayer.CLS_SatelliteBAL With {.ConnectionString = NewConnectionString.SystemConnectionString}
            Dim SatList = BCSat.GetSatellites
            If SatList IsNot Nothing AndAlso SatList.Count > 0 Then
                If SatList.FindAll(Function(item) item.ProgramCode.ToUpper().Trim = ProgramCode.ToUpper().Trim).Count > 0 Then Return True
            End If
            Dim BCMenu As New CLS_MENU With {.ConnectionString = NewConnectionString.WelraviaConnectionString}
            If BCMenu.ExistProgramCode(ProgramCode) > 0 Then Return True
            Return False
        Catch ex As Exception
            Throw New Exception(String.Format("VerifySatellite: {0}", ex.Message))
        End Try
    End Function

End Class

End Namespace
