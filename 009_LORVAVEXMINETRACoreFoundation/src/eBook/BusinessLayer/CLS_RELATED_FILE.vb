' Holds one attachment found by book code among the "dbCONF_BLOQ" attachments: its path, bare file
' name, content type and bytes.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.IO

Namespace eBook.BusinessLayer
Public Class CLS_RELATED_FILE
    Public Property fileName As String = ""
    Public Property extension As String = ""
    Public Property fullPath As String = ""
    Public Property fileData As Byte() = New Byte() {}

    Public Sub New()
    End Sub

    Public Sub New(ByVal bookCode As Integer)
        Me.New()
        Dim attachment As New CLS_FileAttach()
        Dim attInfo = attachment.GetFileAttach("dbCONF_BLOQ", bookCode, True)
        ' With no attachment, or an Id of 0, the fields stay "" and an empty array.
        If attInfo Is Nothing = False AndAlso attInfo.Id > 0 Then

            fullPath = attInfo.FileName
            fileName = Path.GetFileName(fullPath)
            ' extension receives the stored content type, not the suffix of the path.
            extension = attInfo.ContentType
            fileData = attInfo.FileData
        End If
    End Sub

End Class
End Namespace
