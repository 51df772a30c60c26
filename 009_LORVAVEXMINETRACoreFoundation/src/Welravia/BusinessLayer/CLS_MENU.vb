Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Namespace Welravia.BusinessLayer
''' <summary>
''' Business layer over the menu data access object: builds folders and options, saves them, and
''' filters the menu by the permissions a user gets on their own, through their position and through
''' their group.
''' </summary>
Public Class CLS_MENU
#Region "Attributes"
    Dim m_MenuDAL As CLS_NIVMEN00
#End Region
#Region "Propierties"

    ''' <summary>
    ''' Cadena de conexión a la base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ConnectionString() As String
        Get
            Return m_MenuDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            ' Both constructors assign m_MenuDAL, so this check only matters if that ever changes.
            If Not m_MenuDAL Is Nothing Then
                m_MenuDAL.ConnectionString = value
            End If
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Constructor por default
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_MenuDAL = New DataLayer.CLS_NIVMEN00
    End Sub
    ''' <summary>
    ''' Constructor utilizarlo para indicar la cadena de conexión. 
    ''' </summary>
    ''' <param name="ConnectionString">Cadena de conexión a utilizar.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ConnectionString As String)
        m_MenuDAL = New DataLayer.CLS_NIVMEN00(ConnectionString)
    End Sub

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_MenuInfo
        Return m_MenuDAL.GetEntityObject(Id)
    End Function
    ''' <summary>
    ''' Overload on the entity object; it returns whatever integer the data layer reports for the
    ''' given description.
    ''' </summary>
    Public Function GetEntityObject(ByVal MenuInfo As EntityObjects.CLS_MenuInfo) As Integer
        Return m_MenuDAL.GetEntityObject(MenuInfo)
    End Function

    ''' <summary>
    ''' Obtener el menú completo del sistema.
    ''' </summary>
    ''' <returns>Dataables del menú</returns>
    ''' <remarks></remarks>
    Public Function GetMenu() As DataTable
        Return m_MenuDAL.GetSimpleMenuTable
    End Function
    ''' <summary>
    ''' Eliminar una opción del menú
    ''' </summary>
    ''' <param name="Id">Identificador de la opción del menú</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Delete(ByVal Id As Integer) As Boolean
        ' Returns True whenever the data layer call does not throw; failures reach the caller as
        ' exceptions.
        m_MenuDAL.Delete(Id)
        Return True
    End Function
    ''' <summary>
    ''' Crear un nuevo elemento en el menú.
    ''' </summary>
    ''' <param name="MenuConfig">Objeto describe el un elemento del menú (carpeta,opción)</param>
    ''' <param name="OptionConfig">Objeto que describe la acción a ejecutar</param>
    ''' <returns>Id de elmento insertado en el menú</returns>
    ''' <remarks></remarks>
    Public Function CreateMenuItem(ByVal MenuConfig As EntityObjects.CLS_MenuInfo, ByVal OptionConfig As EntityObjects.CLS_MenuOptionInfo) As Integer
        Return m_MenuDAL.CreateMenuItem(MenuConfig, OptionConfig)
    End Function
    ''' <summary>
    ''' Insertar una carpeta en el menú.
    ''' </summary>
    ''' <param name="ParentId">Nodo en el que se va a anexar la carpeta.</param>
    ''' <param name="Caption">Titulo de la carpeta.</param>
    ''' <param name="Description">Descripción de la carpeta.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateMenuItem(ByVal ParentId As Integer, ByVal Caption As String, ByVal Description As String, ByVal ProgramCode As String) As Integer
        Try
            Dim mi As New CLS_MenuInfo

            ' Folders are created inactive and with no option definition (Nothing is passed
            ' below), unlike the CreateMenuOption overloads, which create active items.
            mi.IsActive = False
            mi.ParentId = ParentId
            mi.OptionName = Caption
            mi.Description = Description
            mi.SystemId = 1
            mi.ProgramCode = ProgramCode

            Return Me.CreateMenuItem(mi, Nothing)
        Catch ex As Exception
            ' Every wrapper in this class rethrows with the method name prefixed, so callers see
            ' where the message came from; only the message text is carried over.
            Dim Msg As String = String.Format("CLS_MENU.CreateMenuItem: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
    ''' <summary>
    ''' Inserta una opción en el menú de acuerdo al objeto indicado
    ''' </summary>
    ''' <param name="ParentId">Carpeta en al que se va a mostar la opción</param>
    ''' <param name="Caption">Titulo de la opción</param>
    ''' <param name="Description">Descripción de la opción</param>
    ''' <param name="OptionType">Tipo de objeto que se va a crear.</param>
    ''' <param name="OptionId">Identificador del objeto de opción que se va a crear, por ejemplo: Id reporte de Crystal o modeulo Subset a procesar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateMenuOption(ByVal ParentId As Integer, ByVal Caption As String, ByVal Description As String, ByVal OptionType As String, ByVal OptionId As Integer, Icon() As Byte, UrlDocumentation As String, ProgramCode As String) As Integer
        ' When OptionType is empty or Nothing, or no option type matches it, the function falls
        ' through and returns 0, the Integer default, and nothing is created.
        If Not String.IsNullOrEmpty(OptionType) Then

            Dim MySearchParams As New CLS_OptionTypeInfo
            MySearchParams.OptionType = OptionType
            Dim OPtionTypeBAL As New CLS_OptionType
            ' Only the first matching option type is used; its Id becomes the option's ItemType.
            Dim MyOptionTypes As List(Of CLS_OptionTypeInfo) = OPtionTypeBAL.FindBy(MySearchParams)
            If Not MyOptionTypes Is Nothing AndAlso MyOptionTypes.Count > 0 Then

                Dim miVar As New CLS_MenuInfo
                miVar.IsActive = True
                miVar.ParentId = ParentId
                miVar.OptionName = Caption
                miVar.Description = Description
                miVar.SystemId = 1
                miVar.ProgramCode = ProgramCode

                Dim moDef As New CLS_MenuOptionInfo
                moDef.FileFullPath = ""
                ' The match is trimmed and case-insensitive, so " reporte " is treated as REPORTE.
                Select Case OptionType.Trim.ToUpper
                    Case "REPORTE", "OLAPCUBE", "SUBSET"
                        ' These types receive the bare id: OptionId 42 gives "42".
                        moDef.Parameters = String.Format("{0}", OptionId)
                    Case Else
                        ' Other types get the user and password tokens ahead of the id, so
                        ' OptionId 42 gives "&USR &PASS 42"; the tokens are replaced when the
                        ' option runs.
                        moDef.Parameters = String.Format("&USR &PASS {0}", OptionId)
                End Select
                moDef.ItemType = MyOptionTypes.Item(0).Id
                ' The id is also kept as text in LongDescription.
                moDef.LongDescription = CType(OptionId, String)
                moDef.ShortDescription = Caption
                moDef.ProgramCode = ProgramCode
                moDef.Icon = Icon
                moDef.UrlDocumentation = UrlDocumentation
                Return CreateMenuItem(miVar, moDef)
            Else
                ' No existe el tipo de opción en el sistema, no se puede crear.
            End If
        Else
            'No se especifico el tipo de opción.
        End If
    End Function
    ''' <summary>
    ''' Inserta una opción en el menú de acuerdo al objeto indicado
    ''' </summary>
    ''' <param name="ParentId">Carpeta en al que se va a mostar la opción</param>
    ''' <param name="Caption">Titulo de la opción</param>
    ''' <param name="Description">Descripción de la opción</param>
    ''' <param name="OptionType">Tipo de objeto que se va a crear.</param>
    ''' <param name="AssemblyPath">Ruta del ensamble que se va a utilizar</param>
    ''' <param name="Parameters">Parametros para el ensamble.</param>
    ''' <returns></returns>
    ''' <remarks>Cuando se inserta una opción de menú para que llame a un ensamble de welravia se usa la notación
    ''' &USR 
    ''' &PASS 
    ''' &NUM_DOC 
    ''' &FECHAD 
    ''' &FECHAA 
    ''' &HOST, personalizados que serán sustituidos por lops respectivos datos del usuario al momento de la ejecución. 
    ''' Ejemplo:
    ''' Para ejecutar el ensamble c:\AppLorvavex\RenNAgos\RenNAGOS.exe con los parametros pasados de la siguiente forma:
    ''' c:\AppLorvavex\RenNAgos\RenNAGOS.exe &USR &PASS &NUM_DOC, donde &USR será remplazado por el usuaurio, &PASS será sustituido por la contraseña del usuario y &NUM_DOC será reeplazado por el folio del docuemntoa inesperado
    ''' </remarks>
    Public Function CreateMenuOption(ByVal ParentId As Integer, ByVal Caption As String, ByVal Description As String, ByVal OptionType As String, ByVal AssemblyPath As String, ByVal Parameters As String, Icon() As Byte, UrlDocumentacion As String, ProgramCode As String) As Integer
        ' Unlike the OptionId overload, errors here, including those from the option type lookup,
        ' are wrapped with this method's name.
        Try
            If Not String.IsNullOrEmpty(OptionType) Then

                Dim MySearchParams As New CLS_OptionTypeInfo
                MySearchParams.OptionType = OptionType
                Dim OPtionTypeBAL As New CLS_OptionType
                Dim MyOptionTypes As List(Of CLS_OptionTypeInfo) = OPtionTypeBAL.FindBy(MySearchParams)
                If Not MyOptionTypes Is Nothing AndAlso MyOptionTypes.Count > 0 Then

                    Dim miVar As New CLS_MenuInfo
                    miVar.IsActive = True
                    miVar.ParentId = ParentId
                    miVar.OptionName = Caption
                    miVar.Description = Description
                    miVar.SystemId = 1
                    miVar.ProgramCode = ProgramCode

                    Dim moDef As New CLS_MenuOptionInfo
                    ' AssemblyPath and Parameters are stored unchanged; the &-tokens from the
                    ' remarks are expected inside Parameters.
                    moDef.FileFullPath = AssemblyPath
                    moDef.Parameters = Parameters
                    moDef.ItemType = MyOptionTypes.Item(0).Id
                    moDef.ProgramCode = ProgramCode
                    moDef.Icon = Icon
                    moDef.UrlDocumentation = UrlDocumentacion

                    Return CreateMenuItem(miVar, moDef)
                Else
                    ' No existe el tipo de opción en el sistema, no se puede crear.
                End If
            Else
                'No se especifico el tipo de opción.
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_MENU.CreateMenuOption: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
    ''' <summary>
    ''' Id 0 means a new item, created together with its option. For an existing item only an option
    ''' with Id &gt; 0 is updated; an option with Id 0 is ignored here. SaveItem also creates it.
    ''' </summary>
    Public Function Save(ByVal MenuInfo As CLS_MenuInfo, ByVal OptionInfo As CLS_MenuOptionInfo) As Integer
        If MenuInfo.Id = 0 Then
            Return m_MenuDAL.CreateMenuItem(MenuInfo, OptionInfo)
        Else
            m_MenuDAL.Update(MenuInfo)
            If Not OptionInfo Is Nothing AndAlso OptionInfo.Id > 0 Then
                Dim oFileDAL As New DataLayer.CLS_FILE01(ConnectionString)
                oFileDAL.Update(OptionInfo)
            End If
            Return MenuInfo.Id
        End If
    End Function

    Public Function SaveItem(ByVal MenuInfo As CLS_MenuInfo, ByVal OptionInfo As CLS_MenuOptionInfo) As Integer
        If MenuInfo.Id = 0 Then
            Return m_MenuDAL.CreateMenuItem(MenuInfo, OptionInfo)
        Else
            Dim oFileDAL As New DataLayer.CLS_FILE01(ConnectionString)
            m_MenuDAL.Update(MenuInfo)
            If Not OptionInfo Is Nothing Then
                ' The option is linked to its menu item before the insert or update, so a new
                ' option always refers to this item.
                OptionInfo.MenuId = MenuInfo.Id
                If OptionInfo.Id > 0 Then
                    oFileDAL.Update(OptionInfo)
                Else
                    oFileDAL.CreateMenuOption(OptionInfo)
                End If
            End If
            Return MenuInfo.Id
        End If
    End Function
    ''' <summary>
    ''' Regresa el listado de opciones del menú para el usuario proporcionado.
    ''' </summary>
    ''' <param name="Usuario">Objeto que describe al usuario que quiere obtener su menú.</param>
    ''' <returns>Listado de opciones.</returns>
    ''' <remarks></remarks>
    Public Function GetMenuForUser(ByVal Usuario As CLS_USUARIO) As DataTable
        ' Expects a non-null user; its initials, position and group select the three permission
        ' sources.
        Return GetMenuForUser(Usuario.Iniciales, Usuario.PositionCode, Usuario.GroupCode)
    End Function

    ''' <summary>
    ''' Obtener el listado de opciones para el usuario con las iniciales proporcionadas.
    ''' </summary>
    ''' <param name="Initials">Iniciales del usuario que quiere obtener su menú.</param>
    ''' <param name="PositionCode"></param>
    ''' <returns>Listado de opciones.</returns>
    ''' <remarks></remarks>
    Public Function GetMenuForUser(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
        Try
            Dim MenuPermitsBAL As New CLS_MenuPermitions
            With MenuPermitsBAL
                ' The permissions object reads from the same database as this menu.
                .ConnectionString = ConnectionString
            End With
            Dim dtPermisos As DataTable = MenuPermitsBAL.GetAllUserPermitions(Initials, PositionCode, GroupCode)
            Dim dtMen As DataTable = GetMenu()
            Dim dtMenUsuarioDefinitivo As DataTable
            ' Clone copies only the schema, so the result starts empty and contains only the rows
            ' imported below.
            dtMenUsuarioDefinitivo = dtMen.Clone

            For Each drMenu As DataRow In dtMen.Rows
                ' Each menu row's Id must convert to Integer; the row is kept only when some
                ' permission row grants it.
                If HasPermision(CType(drMenu.Item("Id"), Integer), dtPermisos) Then
                    dtMenUsuarioDefinitivo.ImportRow(drMenu)
                End If
            Next

            Return dtMenUsuarioDefinitivo
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_MENU.GetMenuForUser: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Determinar si un elemento esta habilitado para el usuario.
    ''' </summary>
    ''' <param name="ItemId"></param>
    ''' <param name="dtPermisos"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function HasPermision(ByVal ItemId As Integer, ByVal dtPermisos As DataTable) As Boolean
        Try
            ' The permission table must have ID_ITEM, ID_ITEM2 and ID_ITEM3 columns and boolean
            ' Permiso, Permiso2 and Permiso3 columns. A row matches when any one of its three
            ' flags is true.
            Dim Filtro As String = String.Format("ID_ITEM = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            Dim MyRows() As DataRow = dtPermisos.Select(Filtro, "", DataViewRowState.CurrentRows)
            If Not MyRows Is Nothing AndAlso MyRows.Length > 0 Then
                Return True
            End If

            ' The three id columns are tried in turn, and the first match grants access. For
            ' example, item 12 found only in ID_ITEM2 with Permiso3 true is shown.
            Filtro = String.Format("ID_ITEM2 = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            MyRows = dtPermisos.Select(Filtro, "", DataViewRowState.CurrentRows)
            If Not MyRows Is Nothing AndAlso MyRows.Length > 0 Then
                Return True
            End If

            Filtro = String.Format("ID_ITEM3 = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            MyRows = dtPermisos.Select(Filtro, "", DataViewRowState.CurrentRows)
            If Not MyRows Is Nothing AndAlso MyRows.Length > 0 Then
                Return True
            End If
        Catch ex As Exception
            ' After the message is shown the function ends without a Return, so a failed Select
            ' yields False and the item is hidden. The same holds when nothing matches.
            MessageBox.Show(String.Format("HasPermision: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Listado de opciones de menú para la construcción del árbol.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTreeMenuTable() As DataTable
        Return m_MenuDAL.GetTreeMenuTable
    End Function

    Public Function DeleteSatelliteMenu(ProgramCode As String) As Boolean
        Return m_MenuDAL.DeleteSatelliteMenu(ProgramCode)
    End Function

    ''' <summary>
    ''' Buscar las opciones del menú que cumplen con la condición proporcionada.
    ''' </summary>
    ''' <param name="Menu"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindBy(ByVal Menu As CLS_MenuInfo) As List(Of CLS_MenuInfo)
        Return m_MenuDAL.FindBy(Menu)
    End Function
    ''' <summary>
    ''' Da todas las opciones de configuración.
    ''' </summary>
    ''' <returns>Hash Table, donde el key es el nombre de la variable y el valor es su descripción</returns>
    ''' <remarks></remarks>
    Public Function GetParameterOptions() As Hashtable
        ' Keys are the tokens accepted in option parameters, and values are their labels.
        ' Hashtable.Add throws if a key is added twice.
        Dim oHT As New Hashtable
        With oHT
            .Add("&USR", "Usuario")
            .Add("&PASS", "Password")
            .Add("&NUM_DOC", "Folio")
        End With
        Return oHT
    End Function

    ''' <summary>
    ''' Obtener el menú para un tipo de opción proporcionado
    ''' </summary>
    ''' <param name="OptionTypeId">Id del tipo de opción</param>
    ''' <returns>Identificador único del menú del tipo de objeto que se quiere crear.</returns>
    ''' <remarks></remarks>
    Public Function GetIdNIVMEN00(ByVal OptionTypeId As Object) As Integer
        ' CType accepts any value convertible to Integer; Nothing becomes 0, and a non-numeric
        ' value throws InvalidCastException.
        Return m_MenuDAL.GetIdNIVMEN00(CType(OptionTypeId, Integer))
    End Function

    ''' <summary>
    ''' Obtenr el ProgramCode de un item de menú.
    ''' </summary>
    ''' <param name="ItemId">Id del ítem a consultar.</param>
    ''' <returns>ProgramCode del ítem proporcionado.</returns>
    ''' <remarks></remarks>
    Public Function FindProgramCodeItem(ByVal ItemId As Integer) As String
        Try
            Return m_MenuDAL.FindProgramCodeItem(ItemId)
        Catch ex As Exception
            Throw New Exception(String.Format("FindProgramCodeItem: {0}", ex.Message))
        End Try
    End Function

    Public Function ExistProgramCode(ProgramCode As String) As Integer
        Try
            Return m_MenuDAL.ExistProgramCode(ProgramCode)
        Catch ex As Exception
            Throw New Exception(String.Format("ExisiProgramCode: {0}", ex.Message))
        End Try
    End Function

    Public Sub RemoveMissingItem(ListMenu As List(Of Integer))
        Try
            m_MenuDAL.RemoveMissingItem(ListMenu)
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItem: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Same as the overload above, but limited to the given program code.
    ''' </summary>
    Public Sub RemoveMissingItem(PogramCode As String, ListMenu As List(Of Integer))
        Try
            m_MenuDAL.RemoveMissingItem(PogramCode, ListMenu)
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItem: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
