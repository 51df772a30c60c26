' Exposes the signer-group users book to the rest of the program. Reads go straight to one
' CLS_UsuariosFirmantesDAL instance, and the template built here is what the IInternalBook members
' hand out as the book's structure. The book name constant is taken from the DAL, so both layers
' use the same name.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.FieldName

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book iUsuariosFirmantes: the users of each signer group of a signature cycle.
    ''' </summary>
    Public Class CLS_UsuariosFirmantesBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_UsuariosFirmantesDAL.BookName
        Public Const m_BookDescription As String = "Usuarios de los grupos firmantes."
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' One data-layer object per instance serves every read below; the class keeps no other
        ''' state.
        ''' </summary>
        Private ReadOnly m_DAL As New CLS_UsuariosFirmantesDAL

        Public Function GetEntityObjects(ByVal IdGrupo As Integer) As DataTable
            Return m_DAL.GetEntityObjects(IdGrupo)
        End Function

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_UsuariosFirmantesInfo
            Return m_DAL.GetEntityObject(Row)
        End Function

        ''' <summary>
        ''' Passes the cycle, initials and level key through unchanged; how the last user is chosen
        ''' is decided in the DAL.
        ''' </summary>
        Public Function GetLastUserOfSignJerarquico(ByVal CicloId As Integer, ByVal Iniciales As String, ByVal ClaveNivel As String) As CLS_UsuariosFirmantesInfo
            Return m_DAL.GetLastUserOfSignJerarquico(CicloId, Iniciales, ClaveNivel)
        End Function

        ''' <summary>
        ''' Four header fields at positions 0 to 3, so HeaderField stacks them 20 units apart:
        ''' Nombre lands at Y 25 + 3*20 = 85 with tab index 10 + 3*5 = 25. Iniciales, as BaseField
        ''' 1, comes back mandatory and unique. The loop below clears only the unique flag, so
        ''' repeated initials are allowed while the field stays required.
        ''' </summary>
        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.IdGrupo, "Grupo firmante", "NUMERO", 0, 0))
            tfc.Add(HeaderField(Names.IdUsuario, "Id de usuario", "NUMERO", 0, 1))
            tfc.Add(HeaderField(Names.Iniciales, "Iniciales", "TEXTO", 1, 2))
            tfc.Add(HeaderField(Names.Nombre, "Nombre", "TEXTO", 2, 3))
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
