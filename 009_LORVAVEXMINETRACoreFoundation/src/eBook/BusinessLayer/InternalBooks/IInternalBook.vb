Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' A book the program keeps for itself. CLS_InternalBook_StructVerification finds every class
    ''' that implements it and creates or updates the book's template from GetTemplateFieldStruct.
    ''' </summary>
    Public Interface IInternalBook
        ReadOnly Property BookName() As String
        ReadOnly Property BookDescription() As String
        ReadOnly Property Version() As String
        ReadOnly Property FixedHeaderTable() As Boolean
        Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
    End Interface
End Namespace
