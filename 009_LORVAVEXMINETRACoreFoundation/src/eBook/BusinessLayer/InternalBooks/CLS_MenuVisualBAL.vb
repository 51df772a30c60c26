Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book iMenuVisual: a visual menu is a background image (the file of its field
    ''' NombreImagen) with the buttons of iMenuVisualButton placed on it.
    ''' </summary>
    Public Class CLS_MenuVisualBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_MenuVisualDAL.BookName
        Public Const m_BookDescription As String = "Configuracion de Menus visuales."
        Public Const m_Version As String = "4.4.7.7"
        Public Const m_FixedTableName As Boolean = True

        Private ReadOnly m_DAL As New CLS_MenuVisualDAL

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_MenuVisualInfo
            Return m_DAL.GetEntityObject(Id)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_DAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Saves the menu's header (a new one when Id is 0, whose Id it then holds) and returns its
        ''' Id. When NombreImagen names a picture file, the picture goes to the file field and the
        ''' header keeps the file's name.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_MenuVisualInfo) As Integer
            Dim Picture As String = Info.NombreImagen
            If IO.File.Exists(Picture) Then Info.NombreImagen = IO.Path.GetFileName(Picture)
            If Info.Id <= 0 Then
                Info.Id = m_DAL.Insert(Info)
            Else
                m_DAL.Update(Info)
            End If
            If IO.File.Exists(Picture) Then Call New CLS_FileFieldAttachmentBAL().UploadFile(GetBookId(), "E", Info.Id, CLS_MenuVisualInfo.FieldName.NombreImagen, PROCNASA.GLOBAL.gUsuario.Iniciales, Picture)
            Return Info.Id
        End Function

        ''' <summary>
        ''' The buttons placed on the menu.
        ''' </summary>
        Public Function GetBotones(ByVal IdMenuVisual As Integer) As List(Of CLS_MenuVisualBotonInfo)
            Return New CLS_MenuVisualButtonBAL().FindBy(New CLS_MenuVisualBotonInfo With {.IdMenuVisual = IdMenuVisual})
        End Function

        ''' <summary>
        ''' The background image stored in the file field of the menu; Nothing when it has none.
        ''' </summary>
        Public Function GetImagenFondo(ByVal IdMenuVisual As Integer) As Byte()
            Return New CLS_FileFieldAttachmentBAL().GetFileData(GetBookId(), "E", IdMenuVisual, CLS_MenuVisualInfo.FieldName.NombreImagen)
        End Function

        Private Function GetBookId() As Integer
            Dim BookId As Integer = New eBOOK.BusinessLayer.CLS_Book().GetId(m_BookName)
            If BookId <= 0 Then Throw New Exception(String.Format("No pude encontrar el id del book {0}", m_BookName))
            Return BookId
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(CLS_MenuVisualInfo.FieldName.Clave, "Clave", "CLAVE", 1, 0))
            tfc.Add(HeaderField(CLS_MenuVisualInfo.FieldName.Nombre, "Nombre", "TEXTO", 2, 1))
            tfc.Add(HeaderField(CLS_MenuVisualInfo.FieldName.Descripcion, "Descripción", "TEXTO", 0, 2))
            tfc.Add(HeaderField(CLS_MenuVisualInfo.FieldName.NombreImagen, "Imagen de fondo", "ARCHIVO", 0, 3))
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
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
