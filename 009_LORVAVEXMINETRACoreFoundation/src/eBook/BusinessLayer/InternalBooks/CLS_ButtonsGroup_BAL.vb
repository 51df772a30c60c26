' Manages the book of process-button groups, each identified by a unique Clave. Save checks the
' key against the data layer before choosing between insert and update. Delete works by id, and
' GetAllGroups returns the stored groups. The constants and the three-field template answer the
' IInternalBook members.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info.FieldName

Namespace eBOOK.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book iButtonsGroup: the groups (by Clave) the process buttons are gathered in.
    ''' </summary>
    Public Class CLS_ButtonsGroup_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_ButtonsGroup_DAL.BookName
        Public Const m_BookDescription As String = "Grupos de botones de procesos"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        Private ReadOnly m_DAL As New CLS_ButtonsGroup_DAL

        Public Function GetAllGroups() As List(Of CLS_ButtonsGroup_Info)
            Return m_DAL.GetAllGroups()
        End Function

        ''' <summary>
        ''' Adds the group (Id 0) or rewrites it; returns its id. The key must be given and belong
        ''' to no other group.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_ButtonsGroup_Info) As Integer
            ' OrElse stops before Info.Clave is read when Info is Nothing. A blank or
            ' whitespace-only key fails too.
            If Info Is Nothing OrElse String.IsNullOrWhiteSpace(Info.Clave) Then Throw New Exception("CLS_ButtonsGroup_BAL.Save: No recibí la clave del grupo.")
            ' When no group has the key, GetId gives zero or less, which passes the check below.
            Dim Existing As Integer = m_DAL.GetId(Info.Clave)
            ' A key found under a different id is a clash. With group 5 holding "VENTAS", saving
            ' Id 0 or Id 7 with "VENTAS" throws, while saving Id 5 rewrites that group.
            If Existing > 0 AndAlso Existing <> Info.Id Then Throw New Exception(String.Format("CLS_ButtonsGroup_BAL.Save: Ya existe un grupo con la clave [{0}].", Info.Clave))
            ' An Id of zero or less means a new row, and the inserted id is written back into
            ' Info; any other id is updated.
            If Info.Id <= 0 Then
                Info.Id = m_DAL.Insert(Info)
            Else
                m_DAL.Update(Info)
            End If
            Return Info.Id
        End Function

        Public Function Delete(ByVal Id As Integer) As Boolean
            ' Returns True only when the data layer reports at least one deleted row.
            Return m_DAL.Delete(Id) > 0
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.Clave, "Clave", "CLAVE", 1, 0))
            tfc.Add(HeaderField(Names.Nombre, "Nombre", "TEXTO", 2, 1))
            tfc.Add(HeaderField(Names.Descripcion, "Descripción", "TEXTO", 0, 2))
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
