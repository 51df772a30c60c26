' Business-layer front for file attachments. Every lookup, delete and help-table call is passed
' straight to one data-layer CLS_FileAttach instance, and this class exposes that instance's
' ConnectionString, so the property must be set before any database call. Save picks update or
' insert from the entity's Id, and UploadFileData reads a local file into the entity and then goes
' through Save. DownloadFileData works the other way: it writes the stored bytes into a folder
' unless a file of the expected size is already there, and it returns the resulting path.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports System.IO
Imports System.Data

Namespace eBook.BusinessLayer
    Public Class CLS_FileAttach
        ''' <summary>
        ''' Each instance owns its own data-layer object, and the connection string is held there
        ''' rather than in this class.
        ''' </summary>
        Private m_FileAttachDAL As New DataLayer.CLS_FileAttach

        Public Property ConnectionString() As String
            Get
                Return m_FileAttachDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_FileAttachDAL.ConnectionString = value
            End Set
        End Property

        Public Function GetFileAttach(ByVal ProgramSec As String, ByVal SectionId As Int32, ByVal IncludeFileData As Boolean) As CLS_FileAttachInfo
            Return m_FileAttachDAL.GetFileAttach(ProgramSec, SectionId, IncludeFileData)
        End Function

        Public Function GetFileAttach(ByVal Id As Int32, ByVal IncludeFileData As Boolean) As CLS_FileAttachInfo
            Return m_FileAttachDAL.GetFileAttach(Id, IncludeFileData)
        End Function

        Public Function GetFileData(ByVal Id As Int32) As Byte()
            Return m_FileAttachDAL.GetFileData(Id)
        End Function

        Public Function GetFileData(ByVal ProgramSec As String, ByVal IdSec As Int32) As Byte()
            Return m_FileAttachDAL.GetFileData(ProgramSec, IdSec)
        End Function

        ''' <summary>
        ''' An Id above zero means the row already exists, so it is updated and the same Id is
        ''' returned. A zero or negative Id is inserted, and the result of Insert is returned.
        ''' Errors are written to the console and rethrown.
        ''' </summary>
        Public Function Save(ByVal FileAttachInfo As CLS_FileAttachInfo) As Integer
            Try
                With FileAttachInfo
                    If .Id > 0 Then
                        m_FileAttachDAL.Update(FileAttachInfo)
                        Return .Id
                    Else
                        Return m_FileAttachDAL.Insert(FileAttachInfo)
                    End If
                End With
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_FILEATTACH.Save: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        Public Sub Delete(ByVal Id As Int32)
            m_FileAttachDAL.Delete(Id)
        End Sub

        ''' <summary>
        ''' Returns the local path of the attachment, which is the adjusted Path followed directly
        ''' by FileName. It throws when Path is null or blank or when FileName is empty, and those
        ''' errors are also logged and rethrown.
        ''' </summary>
        Public Function DownloadFileData(ByVal FileAttachInfo As CLS_FileAttachInfo, ByVal Path As String) As String
            Dim sFilePath As String = ""
            Dim sResult As String = ""
            Dim fFileInfo As FileInfo

            Try
                If Not Path Is Nothing AndAlso Path.Trim <> "" Then
                    Path = PROCNASA.Funciones.mod_path_(Path)
                    If Not String.IsNullOrEmpty(FileAttachInfo.FileName) Then
                        If Not Directory.Exists(Path) Then Directory.CreateDirectory(Path)
                        sFilePath = Path & FileAttachInfo.FileName
                        fFileInfo = New FileInfo(sFilePath)

                        ' Bytes already on the entity are reused, and only a missing or empty
                        ' array triggers a fetch by ProgramSec and IdSec.
                        If FileAttachInfo.FileData Is Nothing OrElse FileAttachInfo.FileData.Length <= 0 Then
                            FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                        End If

                        ' When there is no local copy, the bytes are fetched again and written if
                        ' any came back.
                        If fFileInfo.Exists = False Then
                            FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                            If FileAttachInfo.FileData IsNot Nothing Then PROCNASA.BusinessLayer.CLS_FileAccess.WriteFile(sFilePath, FileAttachInfo.FileData)
                        Else
                            ' An existing file is rewritten only when its length differs from the
                            ' stored FileSize, for example 2048 bytes on disk against a FileSize
                            ' of 4096. Equal lengths leave the file untouched, and only a
                            ' non-empty fetch is written.
                            If fFileInfo.Length <> FileAttachInfo.FileSize Then
                                FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)
                                If FileAttachInfo.FileData IsNot Nothing AndAlso FileAttachInfo.FileData.Length > 0 Then
                                    PROCNASA.BusinessLayer.CLS_FileAccess.WriteFile(sFilePath, FileAttachInfo.FileData)
                                End If
                            End If
                        End If
                        sResult = sFilePath
                    Else
                        Throw New Exception("No existe ningun archivo a descargar.")
                    End If
                Else
                    Throw New Exception("No recibí el parámetro de directorio a descargar.")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_FILEATTACH.DownloadFileData: " & ex.Message)
                Throw ex
            End Try

            Return sResult
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_FileAttachDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Loads a local file into the entity and sets FileName, FileData and ContentType from it,
        ''' where ContentType is the extension, such as ".pdf". It then saves through Save and
        ''' returns Save's result. A missing file throws.
        ''' </summary>
        Public Function UploadFileData(ByVal FileAttachInfo As CLS_FileAttachInfo, ByVal FileFullName As String) As Integer
            Dim fFileInfo As FileInfo
            Dim fFileStream As FileStream = Nothing
            Dim array As Byte()

            Try
                fFileInfo = New FileInfo(FileFullName)
                If fFileInfo.Exists Then
                    fFileStream = New FileStream(fFileInfo.FullName, FileMode.Open, FileAccess.Read)
                    ' VB array bounds are upper indexes, so Length - 1 gives exactly Length
                    ' elements; for example, a 5-byte file yields New Byte(4), which has five
                    ' slots.
                    array = New Byte(CInt(fFileStream.Length - 1)) {}
                    fFileStream.Read(array, 0, CInt(fFileStream.Length))

                    ' Files longer than 1024^2 * 10 = 10,485,760 bytes are rejected before
                    ' anything is saved.
                    If fFileStream.Length > (Math.Pow(1024, 2) * 10) Then
                        Throw New Exception("El archivo no puede ser mayor a 3 MB")
                    Else
                        With FileAttachInfo
                            .FileName = fFileInfo.Name
                            .FileData = array
                            .ContentType = fFileInfo.Extension
                        End With
                        ' The stream is closed before Save, so the file is not held open during
                        ' the database call. The Finally block closes it again on every path,
                        ' errors included.
                        fFileStream.Close()
                        Return Save(FileAttachInfo)
                    End If
                Else
                    Throw New Exception("No encuentro el archivo seleccionado.")
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If fFileStream IsNot Nothing Then fFileStream.Close()
            End Try
        End Function

        Public Function FindBy(ByVal FileAttach As CLS_FileAttachInfo, ByVal IncludeFile As Boolean) As List(Of CLS_FileAttachInfo)
            Return m_FileAttachDAL.FindBy(FileAttach, IncludeFile)
        End Function

        Public Function SimpleHelpFindBy(ByVal FileAttach As CLS_FileAttachInfo) As List(Of CLS_FileAttachInfo)
            Return m_FileAttachDAL.SimpleHelpFindBy(FileAttach)
        End Function

        ''' <summary>
        ''' Writes filedata to the record idEf_TemCrystal through the data layer and returns the
        ''' data layer's result. Errors are logged and rethrown.
        ''' </summary>
        Public Function UpdateTempCrystal(ByVal idEf_TemCrystal As Integer, ByVal filedata As Byte()) As Integer
            Try
                Return m_FileAttachDAL.UpdatedbEf_TempCrystal(idEf_TemCrystal, filedata)
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_FILEATTACH.Save idEF_TempCrystal: {0}", ex.Message))
                Throw ex
            End Try
        End Function
    End Class
End Namespace
