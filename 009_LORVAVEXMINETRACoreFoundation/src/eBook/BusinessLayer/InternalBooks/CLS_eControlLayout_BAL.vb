' Keeps saved screen layouts as XML in an internal book, keyed by form, layout name and extra key,
' with each key either a system default or one user's copy. Every read and write goes through
' FindLayout, which queries the book's header table with equality filters on the whole key plus
' the default flag and the owner's login. SaveLayout calls it first, so a save rewrites the
' matching row instead of adding a second one. GetLayoutXml tries the user lookup before the
' default lookup.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports FieldType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book of the saved layouts of the screens' controls (grids, layouts, agenda): one row
    ''' per form, layout and extra key, either the system default (IsDefault) or a user's own
    ''' (UserLogin).
    ''' </summary>
    Public Class CLS_eControlLayout_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "eControlLayout"
        Public Const m_BookDescription As String = "Layouts de controles"
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True
        ''' <summary>
        ''' The owner's login column exists only in the book, not among CLS_eControlLayout_Info's
        ''' field names. It is therefore passed around as a separate argument and never read back
        ''' into the info object.
        ''' </summary>
        Private Const UserLoginField As String = "UserLogin"

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(CLS_eControlLayout_Info.FieldName.FormName, "Formulario", "TEXTO", 1, 0))
            tfc.Add(HeaderField(CLS_eControlLayout_Info.FieldName.LayoutName, "Layout", "TEXTO", 2, 1))
            tfc.Add(HeaderField(CLS_eControlLayout_Info.FieldName.ExtraKey, "Llave adicional", "TEXTO", 0, 2))
            tfc.Add(HeaderField(UserLoginField, "Usuario", "TEXTO", 0, 3))
            tfc.Add(HeaderField(CLS_eControlLayout_Info.FieldName.IsDefault, "Por omisión", "NUMERO", 0, 4))
            Dim xml As CLS_Template_Fields = HeaderField(CLS_eControlLayout_Info.FieldName.LayoutXml, "Layout XML", "TEXTO", 0, 5)
            ' Raises the length from HeaderField's 50 to 4000 so a whole serialized layout fits in
            ' the column.
            xml.Length = 4000
            tfc.Add(xml)
            Return tfc
        End Function

        Public Function GetDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As CLS_eControlLayout_Info
            ' Defaults are stored with an empty login, so passing "" here matches only default
            ' rows.
            Return FindLayout(FormName, LayoutName, ExtraKey, True, "")
        End Function

        Public Function GetUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As CLS_eControlLayout_Info
            Return FindLayout(FormName, LayoutName, ExtraKey, False, UserLogin)
        End Function

        ''' <summary>
        ''' The XML of the current user's layout, else the default one, else "".
        ''' </summary>
        Public Function GetLayoutXml(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As String
            Dim Info As CLS_eControlLayout_Info = GetUserLayout(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, FormName, LayoutName, ExtraKey)
            ' Example: if the user's row for frmX/grid has blank XML, the blank counts as missing
            ' and the default row's XML is returned; if neither row exists, the result is an empty
            ' string.
            If Info Is Nothing OrElse String.IsNullOrWhiteSpace(Info.LayoutXml) Then Info = GetDefaultLayout(FormName, LayoutName, ExtraKey)
            Return If(Info Is Nothing, String.Empty, Info.LayoutXml)
        End Function

        Public Function SaveDefaultLayout(ByVal LayoutInfo As CLS_eControlLayout_Info) As Integer
            ' Sets the flag on the caller's object before saving, because SaveLayout finds the
            ' existing row by it; the caller's object also receives the row id.
            LayoutInfo.IsDefault = True
            Return SaveLayout(LayoutInfo, "")
        End Function

        Public Function SaveUserLayout(ByVal UserLogin As String, ByVal LayoutInfo As CLS_eControlLayout_Info) As Integer
            LayoutInfo.IsDefault = False
            Return SaveLayout(LayoutInfo, UserLogin)
        End Function

        ''' <summary>
        ''' Updates the row of the same form, layout, key and owner, or adds it; returns its id.
        ''' </summary>
        Private Function SaveLayout(ByVal LayoutInfo As CLS_eControlLayout_Info, ByVal UserLogin As String) As Integer
            ' Searches by the full key and owner first; without this lookup every save would
            ' insert a new row, and FindLayout, which takes the first match, could return an older
            ' layout.
            Dim Existing As CLS_eControlLayout_Info = FindLayout(LayoutInfo.FormName, LayoutInfo.LayoutName, LayoutInfo.ExtraKey, LayoutInfo.IsDefault, UserLogin)
            Dim Values As New List(Of CLS_FieldValues)
            ' Nothing becomes "" in every text value, the same substitution FindLayout makes for
            ' its filters, so a saved row is found again with the same arguments.
            Values.Add(New CLS_FieldValues(CLS_eControlLayout_Info.FieldName.FormName, If(LayoutInfo.FormName, ""), FieldType.Texto))
            Values.Add(New CLS_FieldValues(CLS_eControlLayout_Info.FieldName.LayoutName, If(LayoutInfo.LayoutName, ""), FieldType.Texto))
            Values.Add(New CLS_FieldValues(CLS_eControlLayout_Info.FieldName.ExtraKey, If(LayoutInfo.ExtraKey, ""), FieldType.Texto))
            Values.Add(New CLS_FieldValues(UserLoginField, If(UserLogin, ""), FieldType.Texto))
            Values.Add(New CLS_FieldValues(CLS_eControlLayout_Info.FieldName.IsDefault, If(LayoutInfo.IsDefault, "1", "0"), FieldType.Numero))
            Values.Add(New CLS_FieldValues(CLS_eControlLayout_Info.FieldName.LayoutXml, If(LayoutInfo.LayoutXml, ""), FieldType.Texto))
            If Existing Is Nothing Then
                LayoutInfo.Id = eBOOK.DataLayer.Functions.InsertinBook(m_BookName, Values)
            Else
                LayoutInfo.Id = Existing.Id
                ' The existing row's id is kept and the update targets it; UpdateinBook's return
                ' value is not used.
                eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, Values, Nothing, Existing.Id)
            End If
            Return LayoutInfo.Id
        End Function

        Private Function FindLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal IsDefault As Boolean, ByVal UserLogin As String) As CLS_eControlLayout_Info
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(m_BookName)
            ' With no header table name for the book there is nothing to search, so the lookup
            ' reports no layout.
            If String.IsNullOrEmpty(TableName) Then Return Nothing
            ' All six filters are joined with AND, and null arguments compare as "". The last
            ' filter keeps only rows whose Id is above 0. Example: GetUserLayout("user1", "frmX",
            ' "grid", Nothing) asks for FormName=frmX, LayoutName=grid, ExtraKey="",
            ' IsDefault="0", UserLogin="user1", Id>0.
            Dim Filters As CLS_GENERAL_FILTER() = {
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, CLS_eControlLayout_Info.FieldName.FormName, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, If(FormName, "")),
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, CLS_eControlLayout_Info.FieldName.LayoutName, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, If(LayoutName, "")),
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, CLS_eControlLayout_Info.FieldName.ExtraKey, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, If(ExtraKey, "")),
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, CLS_eControlLayout_Info.FieldName.IsDefault, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, If(IsDefault, "1", "0")),
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, UserLoginField, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, If(UserLogin, "")),
                New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, CLS_eControlLayout_Info.FieldName.Id, CLS_GENERAL_FILTER.Comparators.Comparator_MoreThan, "0")}
            Dim dt As DataTable = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, Filters)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            ' When several rows match, only the first one returned is used.
            Dim Row As DataRow = dt.Rows(0)
            ' IsDefault is copied from the argument, which the filter already made equal to the
            ' row's value; the login is not carried back.
            Return New CLS_eControlLayout_Info With {
                .Id = CInt(Row(CLS_eControlLayout_Info.FieldName.Id)),
                .FormName = Row(CLS_eControlLayout_Info.FieldName.FormName).ToString(),
                .LayoutName = Row(CLS_eControlLayout_Info.FieldName.LayoutName).ToString(),
                .ExtraKey = Row(CLS_eControlLayout_Info.FieldName.ExtraKey).ToString(),
                .LayoutXml = Row(CLS_eControlLayout_Info.FieldName.LayoutXml).ToString(),
                .IsDefault = IsDefault}
        End Function

#Region "IBook members"
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class
End Namespace
