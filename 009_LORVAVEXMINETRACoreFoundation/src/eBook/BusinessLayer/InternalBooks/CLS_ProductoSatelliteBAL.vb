' Business layer for a book of products keyed by name. All reads and writes go through one
' CLS_ProductoSatelliteDAL. The ConnectionString property reads and writes that DAL's connection
' directly, so setting it redirects every later call on the same instance. SaveByName and
' SaveVersionByName look the product up by name before choosing between insert and update.
' SaveByNameDbMinetra runs SaveByName on a second instance pointed at the corporate connection
' string, leaving this instance's connection unchanged.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo.Fieldnames

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book iProductoSatellite: the products installed in the project, kept by name.
    ''' </summary>
    Public Class CLS_ProductoSatelliteBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_ProductoSatelliteDAL.BookName
        Public Const m_BookDescription As String = "Productos del proyecto"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' ConnectionString is a pass-through to this object, so working against two databases
        ''' needs two BAL instances, as SaveByNameDbMinetra does.
        ''' </summary>
        Private ReadOnly m_DAL As New CLS_ProductoSatelliteDAL

        ''' <summary>
        ''' The system database unless set.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                ' The value lives only in the DAL; this class keeps no copy of it.
                Return m_DAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_DAL.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductoSatelliteInfo
            Return m_DAL.GetEntityObject(Row)
        End Function

        Public Function GetEntityObjectByName(ByVal Name As String) As CLS_ProductoSatelliteInfo
            Return m_DAL.GetEntityObjectByName(Name)
        End Function

        Public Function GetProductosTable() As DataTable
            Return m_DAL.GetProductosTable()
        End Function

        Public Function GetProductos() As List(Of CLS_ProductoSatelliteInfo)
            ' Each DataRow is mapped through the same DAL conversion that GetEntityObject(Row)
            ' exposes. An empty table gives an empty list.
            Return GetProductosTable().Rows.Cast(Of DataRow).Select(Function(r) m_DAL.GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Rewrites the product of that name, or adds it; returns its id.
        ''' </summary>
        Public Function SaveByName(ByVal Info As CLS_ProductoSatelliteInfo) As Integer
            ' The lookup by name decides the branch: Nothing means no product of that name exists
            ' yet.
            Dim Existing As CLS_ProductoSatelliteInfo = m_DAL.GetEntityObjectByName(Info.Name)
            If Existing Is Nothing Then
                Info.Id = m_DAL.Insert(Info)
            Else
                ' The found row's id replaces whatever Id the caller set. Update therefore
                ' rewrites the row named Info.Name even if Info.Id was 0 or pointed at another
                ' row.
                Info.Id = Existing.Id
                m_DAL.Update(Info)
            End If
            Return Info.Id
        End Function

        ''' <summary>
        ''' Writes only the version of the product of that name (the product is added when it is
        ''' missing); returns its id.
        ''' </summary>
        Public Function SaveVersionByName(ByVal Info As CLS_ProductoSatelliteInfo) As Integer
            Dim Existing As CLS_ProductoSatelliteInfo = m_DAL.GetEntityObjectByName(Info.Name)
            ' A missing product goes through the full SaveByName, so every field of Info is
            ' written, not only the version.
            If Existing Is Nothing Then Return SaveByName(Info)
            ' For an existing product only the version is written. The method returns
            ' UpdateVersion's result, and Info.Id stays as the caller set it.
            Return m_DAL.UpdateVersion(Existing.Id, Info.Version)
        End Function

        ''' <summary>
        ''' SaveByName in the corporate database (DbMinetra of CONFIG_CORP).
        ''' </summary>
        Public Function SaveByNameDbMinetra(ByVal Info As CLS_ProductoSatelliteInfo) As Integer
            ' A fresh instance keeps the corporate connection string off this object's DAL.
            ' Info.Id receives the id from the corporate database.
            Dim Corp As New CLS_ProductoSatelliteBAL With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString}
            Return Corp.SaveByName(Info)
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.Name, "Producto", "TEXTO", 1, 0))
            tfc.Add(HeaderField(Names.Version, "Versión", "TEXTO", 0, 1))
            tfc.Add(HeaderField(Names.Description, "Descripción", "TEXTO", 2, 2))
            tfc.Add(HeaderField(Names.URL, "URL", "TEXTO", 0, 3))
            tfc.Add(HeaderField(Names.ExeFile, "Ejecutable", "TEXTO", 0, 4))
            tfc.Add(HeaderField(Names.Icon, "Icono", "TEXTO", 0, 5))
            ' ExpirationDate and InstallationDate are the only FECHA fields; every other field is
            ' TEXTO.
            tfc.Add(HeaderField(Names.ExpirationDate, "Vencimiento", "FECHA", 0, 6))
            tfc.Add(HeaderField(Names.InstallationDate, "Instalación", "FECHA", 0, 7))
            tfc.Add(HeaderField(Names.License, "Licencia", "TEXTO", 0, 8))
            Return tfc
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
        ''' <summary>
        ''' Returns a new nine-field collection on each call.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
