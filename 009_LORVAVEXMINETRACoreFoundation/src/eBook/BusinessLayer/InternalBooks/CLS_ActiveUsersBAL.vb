' Keeps the book of users who have a capture screen open. Opening a screen adds a row through
' Save, and closing it removes the user's rows through Delete; both go straight to the data layer.
' The constants answer the IInternalBook members, and GetTemplateFieldStruct hands out the four
' header fields that define the book's structure.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ActiveUsersEntity.DataBaseFieldNames

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book iActiveUsers: the users who have a capture screen open (a row from when the
    ''' screen opens until it closes).
    ''' </summary>
    Public Class CLS_ActiveUsersBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Taken from the data layer, so both layers address the same book.
        ''' </summary>
        Public Const m_BookName As String = CLS_ActiveUsersDAL.BookName
        Public Const m_BookDescription As String = "Usuarios activos en captura"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        Private ReadOnly m_DAL As New CLS_ActiveUsersDAL

        Public Function GetEntityObjects() As List(Of CLS_ActiveUsersEntity)
            Return m_DAL.GetEntityObjects()
        End Function

        ''' <summary>
        ''' Writes the new id back into the entity, so the caller holds the stored row's id as well
        ''' as the return value.
        ''' </summary>
        Public Function Save(ByVal Entity As CLS_ActiveUsersEntity) As Integer
            Entity.Id = m_DAL.Insert(Entity)
            Return Entity.Id
        End Function

        ''' <summary>
        ''' Removes the rows of the user (the login).
        ''' </summary>
        Public Function Delete(ByVal Login As String) As Boolean
            ' Returns True when at least one row was removed; a login with no rows gives False,
            ' not an error.
            Return m_DAL.Delete(Login) > 0
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.UsuarioActivo, "Usuario", "TEXTO", 1, 0))
            tfc.Add(HeaderField(Names.FechaDeInicio, "Inicio", "FECHA", 0, 1))
            tfc.Add(HeaderField(Names.Seccion, "Sección", "TEXTO", 2, 2))
            tfc.Add(HeaderField(Names.IdCaptura, "Captura", "NUMERO", 0, 3))
            ' Marks every field as not unique, so the same user, section or capture may appear in
            ' several rows, for example one user with two screens open.
            For Each Field As CLS_Template_Fields In tfc
                Field.Unique = False
            Next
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
