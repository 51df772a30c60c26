' Records in an internal book which book each file layout exports, one row per link holding the
' layout id, the book id and the book name. Save inserts or rewrites a row through the eBook
' data-layer functions, and Delete marks a row removed in place by rewriting its num_doc.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports FieldType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_eLayoutBookConfig_Info.FieldNames

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book eLayoutBookConfig: which book each file layout (eLayoutConfig) exports.
    ''' </summary>
    Public Class CLS_eLayoutBookConfig_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "eLayoutBookConfig"
        Public Const m_BookDescription As String = "Books de los layouts de archivos"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Adds the link (Id 0) or rewrites it; returns its id.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_eLayoutBookConfig_Info) As Integer
            Dim Values As New List(Of CLS_FieldValues)
            With Info
                ' Numeric ids are passed as text with FieldType.Numero, since every value in the
                ' list is a string.
                Values.Add(New CLS_FieldValues(Names.eLayoutConfigId, CStr(.eLayoutConfigId), FieldType.Numero))
                Values.Add(New CLS_FieldValues(Names.BookId, CStr(.BookId), FieldType.Numero))
                Values.Add(New CLS_FieldValues(Names.BookName, If(.BookName, ""), FieldType.Texto))
                ' Zero or a negative id means a new link, and the id InsertinBook returns is
                ' written back to the caller's object. Any positive id is rewritten in place and
                ' returned as it was, whatever UpdateinBook returns.
                If .Id <= 0 Then
                    .Id = eBOOK.DataLayer.Functions.InsertinBook(m_BookName, Values)
                Else
                    eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, Values, Nothing, .Id)
                End If
                Return .Id
            End With
        End Function

        ''' <summary>
        ''' Deletes the link as the internal books do (its NUM_DOC made negative); returns its id, or 0 when there is none.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            ' Writes only num_doc, setting it to minus the id. Example: Delete(12) sets num_doc to
            ' -12 on row 12 and passes back UpdateinBook's result.
            Return eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues("num_doc", CStr(-Id), FieldType.Numero)}, Nothing, Id)
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            ' The layout id is BaseField 1, so HeaderField marks it mandatory and unique. The loop
            ' below drops the unique flag on all three fields, so one layout id can appear in
            ' several rows.
            tfc.Add(HeaderField(Names.eLayoutConfigId, "Layout", "NUMERO", 1, 0))
            tfc.Add(HeaderField(Names.BookId, "Id del book", "NUMERO", 0, 1))
            tfc.Add(HeaderField(Names.BookName, "Book", "TEXTO", 2, 2))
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
