Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.LogicLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports System.IO

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' An attachment is keyed by book, section type, row and field name. Save and UploadFile treat
    ''' a field as holding a single file, choosing between insert and update by whether a file name
    ''' already exists for that key.
    ''' </summary>
    Public Class CLS_FileFieldAttachmentBAL
        Private m_FileFieldDAO As New CLS_FileFieldAttachmentDAO

        Public Property ConnectionString() As String
            Get
                Return m_FileFieldDAO.ConnectionString
            End Get
            Set(ByVal value As String)
                m_FileFieldDAO.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Devuelve el nombre del archivo ligado a un campo en particular
        ''' </summary>
        ''' <param name="BookId">Identificador del book</param>
        ''' <param name="SectionType">Sección del book a la cual pertenece el campo al cual está ligado el archivo</param>
        ''' <param name="RowId">Identificador del registro al cual está ligado el archivo</param>
        ''' <param name="FieldName">Nombre del campo al cual estará ligado el archivo</param>
        ''' <returns>Devuelve el nombre del archivo ligado al campo indicado</returns>
        Public Function GetFileName(ByVal BookId As Integer, ByVal SectionType As String _
                                    , ByVal RowId As Integer, ByVal FieldName As String) As String
            Return m_FileFieldDAO.GetFileName(BookId, SectionType, RowId, FieldName)
        End Function

        ''' <summary>
        ''' Devuelve un arreglo de bytes con los datos del archivo almacenado
        ''' </summary>
        ''' <param name="BookId">Identificador del book</param>
        ''' <param name="SectionType">Sección del book a la que pertenece el campo al cual está ligado el archivo</param>
        ''' <param name="RowId">Identificador del registro al cual está ligado el archivo</param>
        ''' <param name="FieldName">Nombre del campo al cual está ligado el archivo</param>
        ''' <returns>Devuelve un arreglo de bytes con los datos del archivo almacenado.</returns>
        Public Function GetFileData(ByVal BookId As Integer, ByVal SectionType As String _
                                    , ByVal RowId As Integer, ByVal FieldName As String) As Byte()
            Return m_FileFieldDAO.GetFileData(BookId, SectionType, RowId, FieldName)
        End Function

        ''' <summary>
        ''' FileConfigurationIsValid throws on any missing item, so reaching the lookup means the
        ''' input is complete. An insert returns the data layer's result. An update returns
        ''' FileFieldInfo.Id exactly as the caller passed it. Any error reaches the caller as a
        ''' plain Exception whose message carries this method's prefix, and the original exception
        ''' is not attached.
        ''' </summary>
        Public Function Save(ByVal FileFieldInfo As CLS_FileFieldAttachInfo) As Integer
            Try
                If FileConfigurationIsValid(FileFieldInfo) Then
                    ' Verificamos que ya exista un archivo ligado al campo indicado. 
                    ' En caso de que exista uno, se actualizan sus datos.
                    ' En caso de que no exista ninguno, se crea un relación con 
                    ' el archivo que se está queriendo asociar al campo.
                    Dim sFileName As String = GetFileName(FileFieldInfo.BookId _
                                                          , FileFieldInfo.SectionType _
                                                          , FileFieldInfo.RowId, FileFieldInfo.FieldName)
                    ' A null or empty name means nothing is stored for this key yet.
                    If String.IsNullOrEmpty(sFileName) Then ' Si no se cargó un archivo, lo cargamos.
                        Return m_FileFieldDAO.Insert(FileFieldInfo)
                    Else    ' En caso de que ya exista un archivo, actualizamos sus datos.
                        Dim iRegisSaved As Integer = m_FileFieldDAO.Update(FileFieldInfo)
                        Return FileFieldInfo.Id
                    End If
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_FileFieldAttachmentBAL.Save: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Verifica que la configuración de un archivo a subir sea válida
        ''' </summary>
        ''' <param name="FileFieldInfo">Definición del archivo que se desea validar</param>
        ''' <returns>Devuelve un valor booleano</returns>
        Public Function FileConfigurationIsValid(ByVal FileFieldInfo As CLS_FileFieldAttachInfo) As Boolean
            If FileFieldInfo Is Nothing Then Throw New Exception("No ha especificado un objeto de tipo FileFieldInfo")
            If FileFieldInfo.BookId <= 0 Then Throw New Exception("Debe especificar el book al cual estará relacionado el archivo.")
            If String.IsNullOrEmpty(FileFieldInfo.ContentType) Then Throw New Exception("Debe especificar el tipo de archivo que está intentando guardar.")
            If String.IsNullOrEmpty(FileFieldInfo.FieldName) Then Throw New Exception("Debe especificar el nombre del campo al cual estará relacionado el archivo.")
            If FileFieldInfo.FileData Is Nothing OrElse FileFieldInfo.FileData.Length <= 0 Then Throw New Exception("Debe especificar los datos correspondientes al archivo.")
            If String.IsNullOrEmpty(FileFieldInfo.FileName) Then Throw New Exception("Debe especificar el nombre del archivo.")
            If FileFieldInfo.FileSize <= 0 Then Throw New Exception("Debe especificar el tamaño del archivo.")
            If FileFieldInfo.RowId <= 0 Then Throw New Exception("No ha especificado el id del registro al cual está relacionado este archivo.")
            If String.IsNullOrEmpty(FileFieldInfo.SectionType) Then Throw New Exception("Debe especificar la sección a la cual pertenece el campo.")
            If String.IsNullOrEmpty(FileFieldInfo.UserInitials) Then Throw New Exception("Debe especificar las iniciales del usuario que subirá el archivo.")
            Return True
        End Function

        ''' <summary>
        ''' Elimina el archivo ligado a un campo específico
        ''' </summary>
        ''' <param name="BookId">Identificador del book</param>
        ''' <param name="SectionType">Sección a la cual pertenece el campo al cual está ligado el archivo que se quiere eliminar</param>
        ''' <param name="RowId">Identificador del registirio al cual está ligado el archivo que se quiere eliminar</param>
        ''' <param name="FieldName">Campo al cual está ligado el archivo que se quiere eliminar</param>
        Public Function DeleteFile(ByVal BookId As Integer, ByVal SectionType As String _
                                   , ByVal RowId As Integer, ByVal FieldName As String) As Integer
            Return m_FileFieldDAO.Delete(BookId, SectionType, RowId, FieldName)
        End Function

        ''' <summary>
        ''' Deletes by attachment id and returns the data layer's result.
        ''' </summary>
        Public Function DeleteFile(ByVal AttachmentId As Integer) As Integer
            Return m_FileFieldDAO.Delete(AttachmentId)
        End Function

        ''' <summary>
        ''' Sube un archivo al sistema en una relación con un campo de un registro determinado, o
        ''' reemplaza el archivo ligado a dicho campo en caso de que ya exista uno.
        ''' En caso de que se evalúe la subida de un archivo con un path vacío, se elimina el
        ''' archivo existente en caso de que lo haya.
        ''' </summary>
        ''' <param name="BookId">Identificador del book</param>
        ''' <param name="SectionType">Sección a la cual pertenece el campo al cual está ligado el archivo que se quiere eliminar</param>
        ''' <param name="RowId">Identificador del registirio al cual está ligado el archivo que se quiere eliminar</param>
        ''' <param name="FieldName">Campo al cual está ligado el archivo que se quiere eliminar</param>
        ''' <param name="FileFullName">Path completo del archivo que se va a subir, o referencia del archivo a eliminar</param>
        ''' <returns>Devuelve un valor booleano que indica si la operación se realizó exitosamente o no</returns>
        Public Function UploadFile(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String _
                                   , ByVal UserInitials As String, ByVal FileFullName As String) As Boolean
            ' An empty FileFullName deletes any file for the key and returns True. A path that
            ' does not exist, or has no extension, falls through and returns False without raising
            ' an error.
            Try
                If FieldConfigurationIsValid(BookId, SectionType, RowId, FieldName) Then
                    ' Si la referencia del archivo es nula o vacía, eliminamos 
                    ' el archivo relacionado al campo al cual está ligado.
                    If String.IsNullOrEmpty(FileFullName) Then
                        m_FileFieldDAO.Delete(BookId, SectionType, RowId, FieldName)
                        Return True
                    End If

                    ' Validamos que el path del archivo sea válido
                    If File.Exists(FileFullName) AndAlso Path.HasExtension(FileFullName) Then
                        Dim FileInfo As New FileInfo(FileFullName)

                        If FileInfo.Exists Then
                            ' The current file name is read before the new record is built, and it
                            ' alone decides insert or update.
                            Dim FileName As String = GetFileName(BookId, SectionType, RowId, FieldName)
                            Dim arrFileData As Byte() = PROCNASA.BusinessLayer.CLS_FileAccess.GetFileAsByteArray(FileInfo.FullName)
                            ' FileSize comes from the bytes actually read, so it always matches
                            ' FileData. UploadDate is the local time. Id is left unset.
                            Dim FileToUpload As New CLS_FileFieldAttachInfo With {.BookId = BookId _
                                                   , .ContentType = FileInfo.Extension _
                                                   , .FieldName = FieldName _
                                                   , .FileData = arrFileData _
                                                   , .FileName = FileInfo.Name _
                                                   , .FileSize = arrFileData.Length _
                                                   , .RowId = RowId _
                                                   , .SectionType = SectionType _
                                                   , .UploadDate = Now _
                                                   , .UserInitials = UserInitials}

                            ' Validation throws on failure, so True below is reached only after
                            ' Insert or Update has been called.
                            If FileConfigurationIsValid(FileToUpload) Then
                                If String.IsNullOrEmpty(FileName) Then
                                    m_FileFieldDAO.Insert(FileToUpload)
                                Else
                                    m_FileFieldDAO.Update(FileToUpload)
                                End If
                            End If

                            Return True
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The caller gets a plain Exception carrying this prefix, and the original
                ' exception is not attached.
                Dim sMessage As String = String.Format("CLS_FileTransfer.UploadFile: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Verifica que se hayan indicado todos los datos necesarios para subir un archivo en relación
        ''' con un campo en específico
        ''' </summary>
        ''' <param name="BookId">Identificador del book al cual está ligado el archivo</param>
        ''' <param name="SectionType">Sección del book a la cual pertenece el campo al cual está ligado el archivo</param>
        ''' <param name="RowId">Identificador del registro al cual está ligado el archivo</param>
        ''' <param name="FieldName">Nombre del campo al cual está ligado el archivo</param>
        ''' <returns>Devuelve un valor booleano que indica si los datos de la relación entre un campo y
        ''' un achivo son válidos o no.</returns>
        Public Function FieldConfigurationIsValid(ByVal BookId As Integer, ByVal SectionType As String _
                                                  , ByVal RowId As Integer, ByVal FieldName As String) As Boolean
            If BookId <= 0 Then
                Throw New Exception("Debe especificar el book al cual estará ligado el archivo.")
            ElseIf String.IsNullOrEmpty(SectionType) Then
                Throw New Exception("Debe especificar la sección a la cual pertenece el campo al cual estará ligado el archivo.")
            ElseIf RowId <= 0 Then
                Throw New Exception("Debe especificar el regisro al cual estará ligado el archivo.")
            ElseIf String.IsNullOrEmpty(FieldName) Then
                Throw New Exception("Debe especificar el nombre del campo que se utilizó para subir el archivo.")
            End If


            Return True
        End Function

    End Class
End Namespace
