Imports LORVAVEX.EVRERA.Data

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' A module's set of default books, as CLS_AssemblyStructure supplies it.
    ''' </summary>
    Public Interface IDefaultBooks
        Function GetDefaultBookStruct() As List(Of CLS_BookStructure)
        Property ProgressTable() As GeneralTables.ProgressTableDataTable
    End Interface
End Namespace
