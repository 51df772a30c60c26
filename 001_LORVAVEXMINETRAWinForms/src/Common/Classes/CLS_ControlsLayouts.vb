Imports System.IO
Imports System.Xml.Linq
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.EVRERA

Namespace Common.Classes
Public Class CLS_ControlsLayouts

#Region "Métodos públicos"

    Public Class LayoutCutomProperties

        Private Const CustomPropertiesNodeName As String = "CustomProperties"

        Public Class CustomProperty

            Public Property PropertyName As String

            Public Property PropertyValue As Object

        End Class

        Private m_CustomProperties As List(Of CustomProperty)


        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        Public Sub New()
            m_CustomProperties = New List(Of CustomProperty)
        End Sub

        ''' <summary>
        ''' Agrega una nueva propiedad personalizada
        ''' </summary>
        ''' <param name="PropertyName">Nombre de la propiedad personalizada. (Por ejemplo: FileTheme.DisabledLayout.ShadowAlpha</param>
        ''' <param name="Value">Valor asignado a la propiedad</param>
        Public Sub AddCustomProperty(ByVal PropertyName As String, ByVal Value As String)
            ' Entries whose name or value is Nothing or whitespace are ignored without notice.
            ' Duplicates are kept, and the later one wins when the XML is built.
            If String.IsNullOrWhiteSpace(PropertyName) OrElse String.IsNullOrWhiteSpace(Value) Then Return
            Me.m_CustomProperties.Add(New CustomProperty With {.PropertyName = PropertyName, .PropertyValue = Value})
        End Sub

        ''' <summary>
        ''' Obtiene el nodo CustomProperties del layout
        ''' </summary>
        ''' <param name="LayoutXml">Cadena xml del layout</param>
        ''' <returns>String</returns>
        Private Function GetCustomPropertiesNode(ByVal LayoutXml As String) As String
            Try
                If Not String.IsNullOrWhiteSpace(LayoutXml) Then
                    ' Se carga el layout
                    Dim XLayoutElem As XElement = XElement.Parse(LayoutXml)
                    ' Only a direct child of the root named CustomProperties is found. The method
                    ' returns Nothing for empty input or when the node is absent.
                    Dim XCustomPropElem As XElement = XLayoutElem.Element(CustomPropertiesNodeName)

                    ' Si existe el elemento <CustomProperties>, será devuelto.
                    If XCustomPropElem IsNot Nothing Then Return XCustomPropElem.ToString
                End If

                Return Nothing

            Catch ex As Exception
                ' Parse errors are rethrown with the method name prefixed to the message.
                Throw New Exception(String.Format("GetCustomPropertiesNode: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Devuelve el layout personalizado para el control
        ''' </summary>
        ''' <param name="Editor">Control</param>
        ''' <returns>String</returns>
        ''' <remarks>Es llamado desde la clase CLS_ControlsLayouts para obtener el layout personalizado a guardar en BD.</remarks>
        Public Function GetCustomLayout(ByVal Editor As Object) As String
            Try
                If Editor Is Nothing Then Return Nothing

                ' Se obtiene el layout
                Dim LayoutXml As String = CLS_ControlsLayouts.GetLayoutXml(Editor)
                ' An editor producing no XML yields Nothing instead of a layout with only custom
                ' properties.
                If String.IsNullOrWhiteSpace(LayoutXml) Then Return Nothing

                ' Se carga el nodo
                Dim XLayoutElem As XElement = XElement.Parse(LayoutXml)

                ' Se actualizan las propiedades personalizadas
                If Me.m_CustomProperties IsNot Nothing AndAlso Me.m_CustomProperties.Count > 0 Then
                    ' Si existe el elemento <CustomProperties>, será devuelto. De lo contrario, se crea el elemento.
                    Dim XCustomPropElem As XElement = XLayoutElem.Element(CustomPropertiesNodeName)
                    If XCustomPropElem Is Nothing Then XCustomPropElem = New XElement(CustomPropertiesNodeName)

                    ' Se agregan o se modifican las propiedades customizadas
                    For Each prop As CustomProperty In Me.m_CustomProperties
                        ' Se ignora
                        If String.IsNullOrWhiteSpace(prop.PropertyName) Then Continue For

                        ' Se agregan o modifican las propiedades
                        Dim arr As String() = prop.PropertyName.Split(New String() {"."}, StringSplitOptions.RemoveEmptyEntries)
                        ' Each path is walked from the CustomProperties node down, creating
                        ' missing levels as it goes.
                        Dim current As XElement = XCustomPropElem
                        For i = 0 To arr.Length - 1
                            ' Se obtiene o se crea el elemento
                            Dim elem As XElement = current.Element(arr(i).Trim)
                            ' Existing elements are reused, so a name added twice ends with the
                            ' value of the later entry in the list. Each trimmed segment must be a
                            ' valid XML name, or the XElement constructor throws and the whole
                            ' call fails.
                            If elem Is Nothing Then
                                elem = New XElement(arr(i).Trim)
                                current.Add(elem)
                            End If

                            ' Setting Value on an XElement replaces all of its content, so an
                            ' element that already has children is never assigned a value. This
                            ' keeps properties stored under it intact. If a name is both a leaf
                            ' and a parent, for example "A.B" and "A.B.C", the value for "A.B" is
                            ' dropped once "A.B.C" exists.
                            If Not elem.HasElements Then
                                ' Si es el último elemento, se establece su valor, de lo contrario, se elimina el valor. Solo los elementos sin subelementos tienen valor. Los elementos que tienen subelementos, tienen valor nulo.
                                If i >= arr.Length - 1 Then
                                    ' PropertyValue is an Object but is assigned as element text.
                                    ' AddCustomProperty only ever stores strings here.
                                    elem.Value = prop.PropertyValue
                                Else
                                    elem.Value = String.Empty
                                End If
                            End If
                            current = elem
                        Next
                    Next

                    ' Se agrega <CustomProperties>
                    XLayoutElem.Add(XCustomPropElem)
                End If

                ' With no custom properties this is the editor's own XML, reparsed and
                ' reformatted.
                Return XLayoutElem.ToString
            Catch ex As Exception
                Throw New Exception(String.Format("GetCustomLayout: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Obtiene las propiedades personalizadas del nodo CustomProperties
        ''' </summary>
        ''' <param name="LayoutXml">Cadena xml con el layout completo</param>
        ''' <returns>List(Of CustomProperty)</returns>
        Public Function GetCustomProperties(ByVal LayoutXml As String) As List(Of CustomProperty)
            Try
                ' The result list is built in the function-name variable. It is empty when there
                ' is no CustomProperties node.
                GetCustomProperties = New List(Of CustomProperty)

                ' Nota: Cómo <CustomProperties> es la última propiedad del xml, solo se guardan las propiedades del último nivel.
                Dim CustomPropXml As String = GetCustomPropertiesNode(LayoutXml)
                If Not String.IsNullOrWhiteSpace(CustomPropXml) Then
                    Dim XCustomPropertiesElem As XElement = XElement.Parse(CustomPropXml)

                    ' Se obtiene el último nodo
                    Dim LastNodes As New List(Of XElement)
                    GetLastNodes(XCustomPropertiesElem, LastNodes)

                    ' Para cada nodo hoja, se obtiene su valor y su ruta del árbol conbsiderando el nombre del padre.
                    For Each elem As XElement In LastNodes
                        Try
                            ' Se obtiene el nombre
                            Dim PropertyName As String = ""
                            Dim XCurrent As XElement = elem
                            ' Rebuilds the dotted name by walking up from the leaf until the
                            ' CustomProperties node or the document root. Example:
                            ' <CustomProperties><A><B>5</B></A></CustomProperties> gives "A.B" =
                            ' "5", the same form GetCustomLayout reads.
                            Do
                                If String.IsNullOrWhiteSpace(PropertyName) Then
                                    PropertyName = XCurrent.Name.ToString
                                Else
                                    PropertyName = XCurrent.Name.ToString & "." & PropertyName
                                End If
                                XCurrent = XCurrent.Parent
                            Loop While XCurrent IsNot Nothing AndAlso XCurrent.Name.ToString <> CustomPropertiesNodeName

                            ' Se agrega la propiedad si tiene valor
                            If Not String.IsNullOrWhiteSpace(elem.Value) Then
                                GetCustomProperties.Add(New CustomProperty With {.PropertyName = PropertyName, .PropertyValue = elem.Value})
                            End If
                        Catch ex As Exception
                            ' A failure on one leaf is only written to the console; the remaining
                            ' leaves are still read.
                            Console.WriteLine(String.Format("GetCustomProperties: {0}", ex.Message))
                        End Try
                    Next
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetCustomProperties: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Le asigna a un control las propiedades personalizadas
        ''' </summary>
        ''' <param name="LayoutXml">Cadena xml del layout</param>
        Public Sub SetObjectCustomProperties(ByRef Editor As Object, ByRef LayoutXml As String)
            Try
                ' LayoutXml is only read; the ByRef argument is never changed.
                If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutXml) Then Return

                ' Nota: Cómo <CustomProperties> es la última propiedad del xml, solo se guardan las propiedades del último nivel.
                Dim CustomPropXml As String = GetCustomPropertiesNode(LayoutXml)
                If Not String.IsNullOrWhiteSpace(CustomPropXml) Then

                    ' Asignación de propiedades
                    ' Se crea el elemento
                    Dim XCustomPropertiesElem As XElement = XElement.Parse(CustomPropXml)
                    SetObjectCustomProperties(Editor, XCustomPropertiesElem)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("SetObjectCustomProperties: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Le asigna a un control las propiedades personalizadas
        ''' </summary>
        ''' <param name="Editor">Control</param>
        ''' <param name="XmlElement">Elemento xml</param>
        Private Sub SetObjectCustomProperties(ByRef Editor As Object, ByVal XmlElement As XElement)
            Try
                If Editor Is Nothing OrElse XmlElement Is Nothing Then Return

                ' Nodes includes text and comment nodes; only element nodes are applied.
                Dim ArrNodes() As XNode = XmlElement.Nodes.ToArray
                If ArrNodes IsNot Nothing AndAlso ArrNodes.Length > 0 Then
                    Dim EditorType As Type = Editor.GetType

                    ' Se asignan las propiedades
                    For Each xNode As XNode In ArrNodes
                        Dim XElem As XElement = TryCast(xNode, XElement)
                        Try
                            If XElem IsNot Nothing Then
                                ' Element names must match a public property name on the runtime
                                ' type exactly. Names that match nothing are skipped without
                                ' notice.
                                Dim PropertyInfo As Reflection.PropertyInfo = EditorType.GetProperty(XElem.Name.ToString)
                                If PropertyInfo IsNot Nothing Then
                                    If XElem.HasElements Then
                                        ' La propiedad es una subpropiedad
                                        Dim objSubProp As Object = PropertyInfo.GetValue(Editor)
                                        SetObjectCustomProperties(objSubProp, XElem)
                                        ' Si la propiedad es una estructura, se asigna de nuevo la copia modificada
                                        If PropertyInfo.PropertyType.IsValueType AndAlso PropertyInfo.CanWrite Then PropertyInfo.SetValue(Editor, objSubProp)
                                    Else
                                        ' La propiedad es simple
                                        If Not String.IsNullOrWhiteSpace(XElem.Value) Then
                                            ' Se le asigna su valor en el tipo que se requiera
                                            Dim PropertyValue As Object = CTypeDynamic(XElem.Value, PropertyInfo.PropertyType)
                                            PropertyInfo.SetValue(Editor, PropertyValue)
                                        End If
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            Console.WriteLine(String.Format("SetObjectCustomProperties({0}): {1}", xNode.ToString, ex.Message))
                        End Try
                    Next
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("SetObjectCustomProperties: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Obtiene los últimos nodos de un xml
        ''' </summary>
        ''' <param name="XmlElement">Elemento xml</param>
        ''' <param name="LastNodes">Lista donde se almacenarán los elementos finales</param>
        Private Sub GetLastNodes(ByVal XmlElement As XElement, ByVal LastNodes As List(Of XElement))
            Try
                If XmlElement.HasElements Then
                    ' Depth-first, so leaves are added in document order.
                    For Each sub_xnode As XNode In XmlElement.Nodes.ToArray
                        GetLastNodes(TryCast(sub_xnode, XElement), LastNodes)
                    Next
                Else
                    ' An element without child elements counts as a leaf even when its text is
                    ' empty.
                    LastNodes.Add(XmlElement)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetLastNodes: {0}", ex.Message))
            End Try
        End Sub

    End Class


    ''' <summary>
    ''' Devuelve el layout guardado para el formulario
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <returns>String</returns>
    ''' <remarks>Requiere: CLS_eControlLayout_BAL, CLS_eControlLayout_Info </remarks>
    Public Shared Function GetLayoutXml(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As String
        Try
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            Dim LayoutInfo As EntityObjects.InternalBooks.CLS_eControlLayout_Info = Nothing

            ' Under DesignMode the system default is read regardless of user. In that case the
            ' fallback below reads the same default a second time.
            If DesignMode Then
                ' Se obtiene el layout configurado para el sistema, sin importar el usuario
                LayoutInfo = LayoutDal.GetDefaultLayout(FormName, LayoutName, ExtraKey)
            Else
                ' Se obtiene el layout configurado por el usuario
                LayoutInfo = LayoutDal.GetUserLayout([GLOBAL].gUsuario.Login, FormName, LayoutName, ExtraKey)
            End If

            ' Si hay un layout guardado, se devuelve
            If LayoutInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(LayoutInfo.LayoutXml) Then
                Return LayoutInfo.LayoutXml
            End If

            ' In case there's not a valid layout for this combination, get the default one.
            LayoutInfo = LayoutDal.GetDefaultLayout(FormName, LayoutName, ExtraKey)
            If LayoutInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(LayoutInfo.LayoutXml) Then
                Return LayoutInfo.LayoutXml
            End If

            Return String.Empty
        Catch
            ' Any failure, including a missing current user, returns an empty string. Callers
            ' cannot tell an error from "no layout".
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Guarda el layout actual.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    ''' <remarks>LayoutControl, CLS_eControlLayout_BAL, CLS_eControlLayout_Info</remarks>
    Public Shared Sub SaveLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal Editor As Object)
        Try
            ' DesignMode decides whether the system default or the current user's layout is
            ' written. Errors are only written to the console.
            If DesignMode Then
                ' Guarda el formato general
                SaveDefaultLayout(FormName, LayoutName, ExtraKey, Editor)
            Else
                ' Guarda el formato del usuario
                SaveUserLayout(FormName, LayoutName, ExtraKey, Editor)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout actual.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="LayoutXml">Cadena XML con la estructura del control</param>
    ''' <remarks>LayoutControl, CLS_eControlLayout_BAL, CLS_eControlLayout_Info</remarks>
    Public Shared Sub SaveLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal LayoutXml As String)
        Try
            If DesignMode Then
                ' Guarda el formato general
                SaveDefaultLayout(FormName, LayoutName, ExtraKey, LayoutXml)
            Else
                ' Guarda el formato del usuario
                SaveUserLayout(FormName, LayoutName, ExtraKey, LayoutXml)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restaura el layout de un control.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Public Shared Sub RestoreLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal Editor As Object)
        Try
            If DesignMode Then
                ' Recupera el formato general
                RestoreDefaultLayout(FormName, LayoutName, ExtraKey, Editor)
            Else
                ' Recupera el formato del usuario
                RestoreUserLayout(FormName, LayoutName, ExtraKey, Editor)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("RestoreLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restablece la configuración por default.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del control.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <remarks>LayoutControl, CLS_eControlLayout_BAL, CLS_eControlLayout_Info</remarks>
    Public Shared Sub ResetLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
        Try
            If DesignMode Then
                ' Restablece el formato general
                ResetDefaultLayout(FormName, LayoutName, ExtraKey)
            Else
                ' Restablece el formato del usuario
                ResetUserLayout(FormName, LayoutName, ExtraKey)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("ResetLayout: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Guarda el layout por default del control
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub SaveDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal Editor As Object)
        Try
            If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            ' Stores the editor's plain layout XML, without custom properties. ExtraKey is not
            ' validated and is passed through as given.
            LayoutInfo.LayoutXml = GetLayoutXml(Editor)
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            LayoutDal.SaveDefaultLayout(LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveDefaultLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout del usuario actual
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub SaveUserLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal Editor As Object)
        Try
            ' With no current user nothing is saved and no error is reported.
            If [GLOBAL].gUsuario IsNot Nothing Then
                SaveUserLayout([GLOBAL].gUsuario.Login, FormName, LayoutName, ExtraKey, Editor)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout del usuario actual
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub SaveUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal Editor As Object)
        Try
            If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(UserLogin) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            ' Stores the editor's plain layout XML, without custom properties. ExtraKey is not
            ' validated and is passed through as given.
            LayoutInfo.LayoutXml = GetLayoutXml(Editor)
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            LayoutDal.SaveUserLayout(UserLogin, LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout por default del control
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="LayoutXml">Cadena xml con las propiedades del layout</param>
    Private Shared Sub SaveDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal LayoutXml As String)
        Try
            ' Unlike the editor overload, an empty XML string is rejected here, so this overload
            ' cannot clear a stored layout.
            If String.IsNullOrWhiteSpace(LayoutXml) OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            LayoutInfo.LayoutXml = LayoutXml
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            LayoutDal.SaveDefaultLayout(LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveDefaultLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout del usuario actual
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="LayoutXml">Cadena xml con las propiedades del layout</param>
    Private Shared Sub SaveUserLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal LayoutXml As String)
        Try
            ' With no current user nothing is saved and no error is reported.
            If [GLOBAL].gUsuario IsNot Nothing Then
                SaveUserLayout([GLOBAL].gUsuario.Login, FormName, LayoutName, ExtraKey, LayoutXml)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Guarda el layout del usuario actual
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="LayoutXml">Cadena xml con las propiedades del layout</param>
    Private Shared Sub SaveUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal LayoutXml As String)
        Try
            If String.IsNullOrWhiteSpace(LayoutXml) OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(UserLogin) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            LayoutInfo.LayoutXml = LayoutXml

            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            LayoutDal.SaveUserLayout(UserLogin, LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("SaveUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restaura el layout por default de un control
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub RestoreDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByRef Editor As Object)
        Try
            If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            ' Si es un control de layout, se restauran los controles a estado visible
            If IsLayoutControl(Editor) Then
                Dim LayoutControl As LayoutControl = Editor
                ' The LayoutControl is reset before the stored XML is applied, so the stored
                ' layout starts from the control's default state.
                LayoutControl.SetDefaultLayout()
            End If

            ' Se obtiene el layout guardado
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            Dim LayoutInfo As EntityObjects.InternalBooks.CLS_eControlLayout_Info = LayoutDal.GetDefaultLayout(FormName, LayoutName, ExtraKey)

            ' Si hay un layout por default guardado, se restaura
            If LayoutInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(LayoutInfo.LayoutXml) Then

                ' Nota: Si es un gridview, se capturan las columnas por default, se restaura el layout anterior y luego se eliminan
                ' las columnas no especificadas por default en el layout guardado. Esto es debido a que el programador puede 
                ' estar agregando columnas programáticamente al grid.
                If IsGridiew(Editor) Then
                    ' Se obtienen las columnas por default del gridview
                    Dim ColumnasDefault As List(Of DevExpress.XtraGrid.Columns.GridColumn) = GridViewGetDefaultColumns(Editor)
                    RestoreLayout(Editor, LayoutInfo.LayoutXml)

                    ' Se eliminan las columnas personalizadas que posteriormente se agregarón al gridview.
                    GridViewRestoreColumns(Editor, ColumnasDefault)
                Else
                    RestoreLayout(Editor, LayoutInfo.LayoutXml)
                End If
            Else
                ' Si es un dockmanager, no se hace nada
                If Not IsDockManager(Editor) Then
                    Dim LayoutXml As String = GetLayoutXml(Editor)
                    RestoreLayout(Editor, LayoutXml)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("RestoreDefaultLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restaura el layout del usuario actual
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub RestoreUserLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByRef Editor As Object)
        Try
            ' A missing current user raises an exception here that is only written to the console.
            RestoreUserLayout([GLOBAL].gUsuario.Login, FormName, LayoutName, ExtraKey, Editor)
        Catch ex As Exception
            Console.WriteLine(String.Format("RestoreUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restaura el layout del usuario actual
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    ''' <param name="Editor">Control</param>
    Private Shared Sub RestoreUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByRef Editor As Object)
        Try
            If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(UserLogin) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            ' Se restaura primero el layout por default
            RestoreDefaultLayout(FormName, LayoutName, ExtraKey, Editor)

            ' Si es un control de layout, se restauran los controles a estado visible
            If IsLayoutControl(Editor) Then
                Dim LayoutControl As LayoutControl = Editor
                ' The LayoutControl is reset again after the default restore and before the user
                ' layout is read.
                LayoutControl.SetDefaultLayout()
            End If

            ' Se obtiene el layout guardado
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            Dim LayoutInfo As EntityObjects.InternalBooks.CLS_eControlLayout_Info = LayoutDal.GetUserLayout(UserLogin, FormName, LayoutName, ExtraKey)

            ' Si el usuario ya guardó una configuración, se restaura
            If LayoutInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(LayoutInfo.LayoutXml) Then

                ' Si es un gridview, se capturan las columnas por default, se restaura el layout anterior y luego se eliminan
                ' las columnas no especificadas por default en el layout guardado. Esto es debido a que el programador puede 
                ' estar agregando columnas programáticamente al grid.
                If IsGridiew(Editor) Then
                    ' Se obtienen las columnas por default del gridview
                    Dim ColumnasDefault As List(Of DevExpress.XtraGrid.Columns.GridColumn) = GridViewGetDefaultColumns(Editor)
                    RestoreLayout(Editor, LayoutInfo.LayoutXml)

                    ' Se eliminan las columnas personalizadas que posteriormente se agregarón al gridview.
                    GridViewRestoreColumns(Editor, ColumnasDefault)
                Else
                    RestoreLayout(Editor, LayoutInfo.LayoutXml)
                End If
            Else
                ' Si es un dockmanager, no se hace nada
                If Not IsDockManager(Editor) Then
                    Dim LayoutXml As String = GetLayoutXml(Editor)
                    RestoreLayout(Editor, LayoutXml)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("RestoreUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restablece la configuración por default.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    Private Shared Sub ResetDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
        Try
            If String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            ' A reset stores an empty layout rather than deleting the record. Every reader treats
            ' whitespace XML as "no layout".
            LayoutInfo.LayoutXml = String.Empty
            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()
            LayoutDal.SaveDefaultLayout(LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("ResetDefaultLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restablece la configuración por default.
    ''' </summary>
    ''' <param name="FormName">Nombre del formulario.</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    Private Shared Sub ResetUserLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
        Try
            ' A missing current user raises an exception here that is only written to the console.
            ResetUserLayout([GLOBAL].gUsuario.Login, FormName, LayoutName, ExtraKey)
        Catch ex As Exception
            Console.WriteLine(String.Format("ResetUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Restablece la configuración por default.
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="FormName">Nombre del formulario</param>
    ''' <param name="LayoutName">Nombre del layout.</param>
    ''' <param name="ExtraKey">Datos adicionales para generar identificadores únicos en el layout. Si quiere utilizar mas de una llave, separeolas con punto y coma (;).</param>
    Private Shared Sub ResetUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
        Try
            If String.IsNullOrWhiteSpace(LayoutName) OrElse String.IsNullOrWhiteSpace(UserLogin) OrElse String.IsNullOrWhiteSpace(FormName) Then Return

            Dim LayoutInfo As New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
            LayoutInfo.FormName = FormName
            LayoutInfo.LayoutName = LayoutName
            LayoutInfo.ExtraKey = ExtraKey
            LayoutInfo.LayoutXml = String.Empty

            Dim LayoutDal As New BusinessLayer.InternalBooks.CLS_eControlLayout_BAL()

            ' Si hay una configuración por defecto, se reemplaza la del usuario con esta.
            Dim LayoutDefault As EntityObjects.InternalBooks.CLS_eControlLayout_Info = LayoutDal.GetDefaultLayout(FormName, LayoutName, ExtraKey)
            ' The user's record receives a copy of the default XML as it is now, or an empty
            ' string when there is no default. Later changes to the default are therefore not seen
            ' by this user until their record is empty again.
            If LayoutDefault IsNot Nothing Then LayoutInfo.LayoutXml = LayoutDefault.LayoutXml

            LayoutDal.SaveUserLayout(UserLogin, LayoutInfo)
        Catch ex As Exception
            Console.WriteLine(String.Format("ResetUserLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Establece las propiedades del layout del control
    ''' </summary>
    ''' <param name="Editor">Control</param>
    ''' <param name="LayoutXml">Cadena xml</param>
    Public Shared Sub RestoreLayout(ByRef Editor As Object, ByVal LayoutXml As String)
        Try
            ' Empty XML leaves the editor unchanged.
            If Editor Is Nothing OrElse String.IsNullOrWhiteSpace(LayoutXml) Then Return
            ' The XML is written to the stream as UTF-8. This matches how GetLayoutXml reads it
            ' back.
            Using stream As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(LayoutXml))
                Dim type As Type = Editor.GetType
                ' gridview, treelist 
                If type = GetType(GridView) Then
                    Editor.RestoreLayoutFromStream(stream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Else
                    ' Late-bound call: Editor must expose RestoreLayoutFromStream. Otherwise the
                    ' exception is only written to the console.
                    Editor.RestoreLayoutFromStream(stream)
                End If
            End Using

        Catch ex As Exception
            Console.WriteLine(String.Format("RestoreLayout: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene el layout de un control
    ''' </summary>
    ''' <param name="Editor">Control</param>
    ''' <returns>String</returns>
    Public Shared Function GetLayoutXml(ByVal Editor As Object) As String
        Dim LayoutXml As String = String.Empty
        If Editor IsNot Nothing Then
            ' This method has no Try block. An editor without SaveLayoutToStream makes the
            ' exception reach the caller, unlike the save and restore methods.
            Using stream As New MemoryStream()
                Dim type As Type = Editor.GetType
                ' gridview, treelist 
                If type = GetType(GridView) Then
                    Editor.SaveLayoutToStream(stream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Else
                    Editor.SaveLayoutToStream(stream)
                End If

                ' The stream position sits at the end after saving, so it must be rewound before
                ' reading or the result is empty.
                stream.Seek(0, SeekOrigin.Begin)
                Using sr As New StreamReader(stream)
                    LayoutXml = sr.ReadToEnd()
                    sr.Close()
                End Using
            End Using
        End If

        Return LayoutXml
    End Function

    ''' <summary>
    ''' Valida si un objeto es un gridview
    ''' </summary>
    ''' <param name="obj">Objeto</param>
    ''' <returns>Boolean</returns>
    Private Shared Function IsGridiew(ByVal obj As Object) As Boolean
        If obj IsNot Nothing AndAlso obj.GetType = GetType(DevExpress.XtraGrid.Views.Grid.GridView) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Valida si un objeto es un dockmanager
    ''' </summary>
    ''' <param name="obj">Objeto</param>
    ''' <returns>Boolean</returns>
    Private Shared Function IsDockManager(ByVal obj As Object) As Boolean
        If obj IsNot Nothing AndAlso obj.GetType = GetType(DockManager) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Valida si un objeto es un layout control
    ''' </summary>
    ''' <param name="obj">Objeto</param>
    ''' <returns>Boolean</returns>
    Private Shared Function IsLayoutControl(ByVal obj As Object) As Boolean
        If obj IsNot Nothing AndAlso obj.GetType = GetType(DevExpress.XtraLayout.LayoutControl) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Valida si un objeto es un scheduler control
    ''' </summary>
    ''' <param name="obj">Objeto</param>
    ''' <returns>Boolean</returns>
    Private Shared Function IsSchedulerControl(ByVal obj As Object) As Boolean
        If obj IsNot Nothing AndAlso obj.GetType = GetType(DevExpress.XtraScheduler.SchedulerControl) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Obtiene las columnas por default del gridview
    ''' </summary>
    ''' <param name="gv">Gridview</param>
    ''' <returns>List(Of GridColumn)</returns>
    Private Shared Function GridViewGetDefaultColumns(ByVal gv As GridView) As List(Of DevExpress.XtraGrid.Columns.GridColumn)
        Try
            GridViewGetDefaultColumns = New List(Of GridColumn)

            ' Se capturan las columnas originales
            For Each iColumn As GridColumn In gv.Columns
                ' Copies only FieldName, Caption and Visible into new, detached GridColumn
                ' objects. Restoring a layout therefore cannot change the snapshot.
                Dim DefaultColumn As New GridColumn()
                DefaultColumn.FieldName = iColumn.FieldName
                DefaultColumn.Caption = iColumn.Caption
                DefaultColumn.Visible = iColumn.Visible
                GridViewGetDefaultColumns.Add(DefaultColumn)
            Next
        Catch ex As Exception
            Throw New Exception(String.Format("GridViewGetDefaultColumns: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Restaura las columnas especificadas en el layout por default
    ''' si el usuario agrega columnas, estás serán eliminadas para poder mostrar las que se obtuvieron de la base de datos
    ''' </summary>
    ''' <param name="gv">Gridview</param>
    ''' <param name="ColumnasDefault">Columnas por default</param>
    Private Shared Sub GridViewRestoreColumns(ByVal gv As GridView, ByVal ColumnasDefault As List(Of DevExpress.XtraGrid.Columns.GridColumn))
        Try
            ' Se capturan las columnas originales
            Dim CurrentColumns As New List(Of GridColumn)
            For Each iColumn As GridColumn In gv.Columns
                Dim DefaultColumn As New GridColumn()
                DefaultColumn.FieldName = iColumn.FieldName
                DefaultColumn.Caption = iColumn.Caption
                DefaultColumn.Visible = iColumn.Visible
                CurrentColumns.Add(DefaultColumn)
            Next

            ' Se verifican las columnas a eliminar
            Dim ColumnsToRemove As New List(Of GridColumn)
            For Each iColumn As GridColumn In CurrentColumns
                ' Columns are matched on FieldName alone. If several columns share a field name,
                ' only the first match is considered.
                Dim _column As GridColumn = ColumnasDefault.Find(Function(x) x.FieldName = iColumn.FieldName)
                If _column Is Nothing Then
                    ColumnsToRemove.Add(iColumn)
                End If
            Next

            ' Se verifican las columnas a agregar
            Dim ColumnsToAdd As New List(Of GridColumn)
            For Each iColumn As GridColumn In ColumnasDefault
                Dim _column As GridColumn = CurrentColumns.Find(Function(x) x.FieldName = iColumn.FieldName)
                If _column Is Nothing Then
                    ColumnsToAdd.Add(iColumn)
                End If
            Next

            ' Se remueven las columnas
            ColumnsToRemove.ForEach(Sub(iColumn)
                                        Dim _column As GridColumn = gv.Columns.ColumnByFieldName(iColumn.FieldName)
                                        If _column IsNot Nothing Then gv.Columns.Remove(_column)
                                    End Sub)
            ' Re-added columns carry only FieldName, Caption and Visible. Width, position and
            ' other settings come from the grid defaults.
            ColumnsToAdd.ForEach(Sub(iColumn) gv.Columns.Add(iColumn))

            ' Options
            gv.OptionsView.ColumnAutoWidth = False
            gv.BestFitMaxRowCount = -1
            gv.BestFitColumns(True)
            gv.OptionsView.ShowAutoFilterRow = False
        Catch ex As Exception
            Throw New Exception(String.Format("GridViewRestoreColumns: {0}", ex.Message))
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Esta función es invocada desde LayoutControl.SetDefaultLayout()
    ''' y elimina los grupos que no contienen controles y dejarán de ser visibles.
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Shared Function RemoveGroupsWithoutControls(ByVal LayoutControl As LayoutControl) As Integer
        Dim RemovedLayoutGroups As New List(Of DevExpress.XtraLayout.BaseLayoutItem)
        ' Groups are collected first and removed in a second loop, because removing items while
        ' the Where query is enumerating Items would change the collection under it.
        For Each BaseItem As DevExpress.XtraLayout.BaseLayoutItem In LayoutControl.Items.Where(Function(x) x.IsGroup OrElse x.GetType = GetType(DevExpress.XtraLayout.TabbedControlGroup))
            If Not LayoutItemHasControls(BaseItem) Then RemovedLayoutGroups.Add(BaseItem)
        Next

        ' Se eliminan los grupos que no tienen controles
        For Each BaseItem As DevExpress.XtraLayout.BaseLayoutItem In RemovedLayoutGroups
            If BaseItem.IsGroup Then
                Dim group As DevExpress.XtraLayout.LayoutControlGroup = TryCast(BaseItem, DevExpress.XtraLayout.LayoutControlGroup)
                ' A tab page is detached from its tabbed group before it is removed from the
                ' control.
                If group.IsInTabbedGroup Then group.ParentTabbedGroup.RemoveTabPage(BaseItem)
            End If

            ' Se elimina el item
            LayoutControl.Remove(BaseItem)
        Next

        ' Returns how many groups and tabbed groups were removed, zero when every group holds a
        ' control.
        Return RemovedLayoutGroups.Count
    End Function

    ''' <summary>
    ''' Determina si un layout control, layout group, tab page, layout item tiene contenedores
    ''' </summary>
    ''' <param name="BaseItem">Ítem de layout</param>
    ''' <returns>Boolean</returns>
    Public Shared Function LayoutItemHasControls(ByVal BaseItem As DevExpress.XtraLayout.BaseLayoutItem) As Boolean
        ' Exact type checks: derived item types, empty-space items and labels never count as
        ' holding a control. A tabbed group with no pages returns False.
        If BaseItem.GetType = GetType(DevExpress.XtraLayout.TabbedControlGroup) Then
            Dim TabbedControlGroup As TabbedControlGroup = TryCast(BaseItem, TabbedControlGroup)
            For Each LayoutItem As DevExpress.XtraLayout.LayoutControlGroup In TabbedControlGroup.TabPages
                If LayoutItemHasControls(LayoutItem) Then
                    Return True
                End If
            Next
        ElseIf BaseItem.GetType = GetType(DevExpress.XtraLayout.LayoutControlGroup) Then
            Dim layoutGroup As DevExpress.XtraLayout.LayoutControlGroup = TryCast(BaseItem, DevExpress.XtraLayout.LayoutControlGroup)
            ' A group counts as having controls if any item below it, at any depth, is a
            ' LayoutControlItem with a control assigned.
            For Each _BaseItem As DevExpress.XtraLayout.BaseLayoutItem In layoutGroup.Items
                If LayoutItemHasControls(_BaseItem) Then
                    Return True
                End If
            Next
        ElseIf BaseItem.GetType = GetType(DevExpress.XtraLayout.LayoutControlItem) Then
            Dim LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem = TryCast(BaseItem, DevExpress.XtraLayout.LayoutControlItem)
            If LayoutControlItem.Control IsNot Nothing Then Return True
        End If

        Return False
    End Function

End Class
End Namespace
