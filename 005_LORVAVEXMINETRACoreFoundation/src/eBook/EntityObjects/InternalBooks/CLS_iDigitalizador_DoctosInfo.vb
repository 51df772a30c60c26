' Holds one document entry as auto-implemented properties: an id, a description, two group ids, a
' directory string, the file's size, data, name and type, a document id, a book id and a deleted
' flag. FieldNames gives the key for each value.
Imports System.Data.SqlClient
Imports Evrera.FrameWorkProcessManager
Imports DevExpress.XtraEditors

Namespace eBook.EntityObjects.InternalBooks
Public class CLS_iDigitalizador_DoctosInfo
    Public class FieldNames
        public const Id As String = "Num_Doc"
        Public Const CicloId As String = "CicloId"
        Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
        Public Const Descripcion As String = "Descripcion"
        Public Const ArchivoDir As String = "ArchivoDir"
        Public Const FileSize As String = "FileSize"
        Public Const FileData As String = "FileData"
        Public Const DocId As String = "DocId"
        Public Const BookId As String = "BookId"
        Public Const FileType As String = "FileType"
        Public Const FileName As String = "FileName"
        
        Public Const FileDeleted As String = "FileDeleted"
        
    End Class

    Public Property Id As Integer
    Public Property Descripcion As String
    Public Property CicloId As Integer
    Public Property GrupoFirmanteId As Integer
    Public Property ArchivoDir As String
    ''' <summary>
    ''' FileSize is declared as a String and FileData as a Double, so values from the byte-array
    ''' attach classes must be converted before they are stored here.
    ''' </summary>
    Public Property FileSize As String
    Public Property FileData As Double
    Public Property DocId As Integer
    Public Property BookId As Integer
    Public Property FileType As String
    Public Property FileName As String
    Public Property FileDeleted As Boolean
End Class
End Namespace
