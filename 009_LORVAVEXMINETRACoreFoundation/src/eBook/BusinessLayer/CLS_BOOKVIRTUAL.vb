Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports E = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports D = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Business view of a virtual book. It loads the stored configuration by id, saves key columns
    ''' and field settings, refreshes the book's data and tests or previews Access source files.
    ''' </summary>
    Public Class CLS_BookVirtual
#Region "Variables & Properties"
        'Objeto Capa Datos
        Private objVirtual As D.CLS_BookVirtual

        Private m_FieldConfigurations As List(Of CLS_VirtualBookField)

#End Region
        ''' <summary>
        ''' El id del book Virtual.
        ''' </summary>
        Public Property BookId As Integer

        ''' <summary>
        ''' Es el nombre del book virtual que se capturará
        ''' </summary>
        Public Property BookName As String = ""

        ''' <summary>
        ''' Es la definición del servidor si se tratara de un conector Database.
        ''' </summary>
        Public Property Server As String = ""

        ''' <summary>
        ''' El username en caso de que se necesite database credentials
        ''' </summary>
        Public Property UserName As String = ""

        ''' <summary>
        ''' El password en caso de que se necesiten database credentials
        ''' </summary>
        Public Property Password As String = ""

        ''' <summary>
        ''' La definición de la database del manejador
        ''' </summary>
        Public Property Database As String = ""

        ''' <summary>
        ''' El esquema de la tabla padre
        ''' </summary>
        Public Property TableSchema As String = ""

        Public Property TableName As String = ""

        ''' <summary>
        ''' Protocolo, puerto y servicio de un origen Oracle; vacíos en un origen SQL Server.
        ''' </summary>
        Public Property Protocolo As String = ""
        Public Property Puerto As Integer
        Public Property Service_Name As String = ""

        ''' <summary>
        ''' Indica si tratará como si se tratara de un archivo (Excel, Access o simples) o lo tratará como BD. 
        ''' </summary>
        Public Property IsFileBased As Boolean

        ''' <summary>
        ''' Indica el nombre del archivo base de la tabla de datos. Puede ser un archivo de Excel, o Access o simplemente
        ''' un Textfile a partir del cuál se construirán los datos para cargar la tabla en cuestión. 
        ''' </summary>
        Public Property FileName As String = ""

        ''' <summary>
        ''' Esta el la hoja de trabajo del archivo de Excel base si así fuera el caso. 
        ''' </summary>
        Public Property WorkSheetName As String = ""

        ''' <summary>
        ''' Son las configuraciones de cada campo que se van a manejar con el Book Virtual
        ''' </summary>
        Public Property FieldConfigurations As List(Of CLS_VirtualBookField)
            Get
                ' Created on first read so callers can Add without a null check. Setting Nothing
                ' is allowed, and the next read then returns a new empty list.
                If m_FieldConfigurations Is Nothing Then
                    m_FieldConfigurations = New List(Of CLS_VirtualBookField)
                End If
                Return m_FieldConfigurations
            End Get
            Set(value As List(Of CLS_VirtualBookField))
                m_FieldConfigurations = value
            End Set
        End Property

#Region "Constructores"
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Loads the stored configuration and throws if the book has no id or no key columns.
        ''' </summary>
        Public Sub New(BookId As Integer)
            GetConfigVirtual(BookId)
        End Sub
#End Region

#Region "Metodos privados para cargar la Configuración del BOOK VIRTUAL"
        ''' <summary>
        ''' Regresa la configuración del BOOK Virtual indicado. 
        ''' </summary>
        Private Sub GetConfigVirtual(BookId As Integer)
            Try
                'Crear el Objeto de Acceso a Datos que permite consultar la configuración del Book virtual.
                objVirtual = New D.CLS_BookVirtual(BookId)


                'Validar que se haya logrado cargar el BOOK VIRTUAL. Que tenga ID y que tenga la configuración
                If objVirtual.Book.Id <= 0 OrElse objVirtual.KeyCols.Length <= 0 Then
                    Throw New Exception("No fue posible cargar correctamente el book Virtual")
                End If
            Catch ex As Exception
                ' Only the message is carried into the new exception, prefixed with the method
                ' name. The original exception type is not kept.
                Dim strError As String = String.Format("CLS_BOOKVIRTUAL.GetConfigVirtual: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Sub
#End Region

        ''' <summary>
        ''' Graba la configuración del book virtual
        ''' </summary>
        Public Function Save() As Integer
            Try
                'Inicializar el objeto de Configuración del Book Virtual. 
                If objVirtual Is Nothing Then
                    ' With the parameterless constructor no configuration has been loaded, so Save
                    ' starts from an empty data object.
                    objVirtual = New D.CLS_BookVirtual
                End If

                With objVirtual
                    'Inicializar la información del book que se utilizará para registrarlo.
                    If .Book Is Nothing Then
                        .Book = New E.CLS_BookInfo
                        .Book.Name = Me.BookName
                    End If

                    'Los registros de configuración (Tipo Database)
                    ReDim .KeyCols(-1)

                    'Los registros de configuración de cada Columna  que va a formar parte del Book Virtual
                    .FieldConfigurations = New List(Of D.CLS_FileVirtualConf)

                    ' KeyCols was just reset to an empty array, so key columns are rebuilt from
                    ' FieldConfigurations on every save instead of being appended.
                    For i As Integer = 0 To FieldConfigurations.Count - 1
                        ' Only Clave, Texto, Fecha and Numero fields are saved. Fields of any
                        ' other type produce neither a key column nor a field record.
                        Select Case FieldConfigurations(i).ColumnType
                            Case CLS_Template_Fields.eFieldTypes.Clave, CLS_Template_Fields.eFieldTypes.Texto, CLS_Template_Fields.eFieldTypes.Fecha, CLS_Template_Fields.eFieldTypes.Numero
                                If FieldConfigurations(i).IsKeyColumn Then
                                    ' Grows the array by one per key column. For example, the
                                    ' third key column raises the length from 2 to 3 and is
                                    ' written at index 2.
                                    ReDim Preserve .KeyCols(.KeyCols.Length)
                                    .KeyCols(.KeyCols.Length - 1) = New D.CLS_Conf_TransfVirtual
                                    .KeyCols(.KeyCols.Length - 1).FileName = Me.FileName
                                    .KeyCols(.KeyCols.Length - 1).UCve_bloq = Me.BookId
                                    .KeyCols(.KeyCols.Length - 1).UDatabase = Me.Database
                                    .KeyCols(.KeyCols.Length - 1).UKeyCol = FieldConfigurations(i).ColumnName
                                    .KeyCols(.KeyCols.Length - 1).UPassword = Me.Password
                                    If Me.IsFileBased Then
                                        ' UseFile is left at its default for database sources.
                                        ' UpdateVirtualBook treats any value other than 1 as a
                                        ' database source.
                                        .KeyCols(.KeyCols.Length - 1).UseFile = 1
                                    End If
                                    .KeyCols(.KeyCols.Length - 1).UServidor = Me.Server
                                    .KeyCols(.KeyCols.Length - 1).UTable = Me.TableName()
                                    .KeyCols(.KeyCols.Length - 1).UTableSchema = Me.TableSchema
                                    .KeyCols(.KeyCols.Length - 1).UUsuario = Me.UserName
                                    .KeyCols(.KeyCols.Length - 1).Protocolo = Me.Protocolo
                                    .KeyCols(.KeyCols.Length - 1).Puerto = Me.Puerto
                                    .KeyCols(.KeyCols.Length - 1).Service_Name = Me.Service_Name
                                    .KeyCols(.KeyCols.Length - 1).WorkSheet = WorkSheetName
                                End If

                                Dim objFieldConf As New D.CLS_FileVirtualConf()
                                objFieldConf.Cve_Bloq = Me.BookId
                                objFieldConf.Des_Bloq = Me.BookName
                                objFieldConf.Hoja_Trabajo = Me.WorkSheetName
                                objFieldConf.Id_Doc = FieldConfigurations(i).TemplateId
                                ' Stored flags are "I"/"N" for included columns and "SI"/"NO" for
                                ' key columns.
                                If FieldConfigurations(i).IncludeColumn Then
                                    objFieldConf.Inc_Col = "I"
                                Else
                                    objFieldConf.Inc_Col = "N"
                                End If
                                If FieldConfigurations(i).IsKeyColumn Then
                                    objFieldConf.Key_Col = "SI"
                                Else
                                    objFieldConf.Key_Col = "NO"
                                End If
                                objFieldConf.Nom_Col = FieldConfigurations(i).ColumnName
                                objFieldConf.Org_Col = FieldConfigurations(i).OriginalColumn
                                ' Stored type letters: C for Clave, F for Fecha, N for Numero, T
                                ' for Texto.
                                Select Case FieldConfigurations(i).ColumnType
                                    Case CLS_Template_Fields.eFieldTypes.Clave
                                        objFieldConf.Tip_Col = "C"
                                    Case CLS_Template_Fields.eFieldTypes.Fecha
                                        objFieldConf.Tip_Col = "F"
                                    Case CLS_Template_Fields.eFieldTypes.Numero
                                        objFieldConf.Tip_Col = "N"
                                    Case CLS_Template_Fields.eFieldTypes.Texto
                                        objFieldConf.Tip_Col = "T"
                                End Select
                                objFieldConf.Ult_Archivo = FieldConfigurations(i).LastFileName
                                objFieldConf.Ult_Import = FieldConfigurations(i).LastImportDate
                                .FieldConfigurations.Add(objFieldConf)
                        End Select
                    Next

                    'Generar un nuevo BOOK VIRTUAL
                    If .Book.Id = 0 Then
                        ' A new book is created only when its id is 0. For an existing book no
                        ' create call is made and the function returns the Integer default 0.
                        Return .CreateVirtualBook()
                    End If
                End With
            Catch ex As Exception
                Dim strError As String = "CLS_BookVirtual.Save: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function

        ''' <summary>
        ''' Works without a loaded book, creating an empty data object if needed.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            If objVirtual Is Nothing Then
                objVirtual = New D.CLS_BookVirtual
            End If
            Return objVirtual.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Actualiza la tabla correspondiente al book virtual. Ejecutando el Stored Procedure correspondiente. 
        ''' Utiliza los archivos que se indican en la configuración del template para completarla.
        ''' </summary>
        Public Shared Function UpdateVirtualBook(BookId As Integer) As Integer
            Try
                ' The constructor throws if the book is missing or has no key columns.
                Dim objBookVirtual As New CLS_BookVirtual(BookId)
                With objBookVirtual.objVirtual
                    If .Book.IsVirtualBook Then
                        If .KeyCols.Length > 0 Then
                            ' The first key column alone decides whether the whole book is
                            ' refreshed from a database or from files.
                            If .KeyCols(0).UseFile <> 1 Then
                                'Es información base de datos. Actualizar a partir de Stored Procedure.
                                If .GenerateStoredProcedure() >= 0 Then
                                    Return D.CLS_BookVirtual.UpdateBookVirtual(BookId, .Book.ActualFolio, .KeyCols(0).UStoredProcedure)
                                Else
                                    Throw New Exception("Ocurrió un problema al tratar de reconstruir el stored Procedure.")
                                End If
                            Else
                                ' File-based refresh receives every key column and column
                                ' configuration, not only the first.
                                Return D.CLS_BookVirtual.UpdateFileVirtualBook(BookId, .Book.ActualFolio, .KeyCols, .ColConf)
                            End If
                        Else
                            Throw New Exception("No encuentro la configuración del book virtual.")
                        End If
                    Else
                        Throw New Exception("El book seleccionado no es un book virtual.")
                    End If
                End With
            Catch ex As Exception
                ' The message names the method where the exception was raised, taken from
                ' TargetSite.
                Throw New Exception("Error en la función CLS_BOOKVIRTUAL.UpdateVirtualBook(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Regresa la validación de si es posible hacer conexión a una base de datos MSAccess que funciona como un
        ''' archivo fuente para la actualización de algún book Virtual
        ''' </summary>
        Public Shared Function TestMSAccessConnection(MdbFile As String, Password As String) As Boolean
            Try
                ' The path must be non-blank and point to an existing file before a connection is
                ' attempted.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> "" AndAlso System.IO.File.Exists(MdbFile) Then
                    Return DataAccess.MSAccess.TestConnection(MdbFile, Password)
                Else
                    Throw New Exception("El nombre del archivo mdb es inválido.")
                End If
            Catch ex As Exception
                Dim strError As String = "CLS_BookVirtual.TestMSAccessConnection: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function

        Public Shared Function GetMSAccessTableCatalog(MdbFile As String, Password As String) As List(Of String)
            Try
                ' Same path rule as TestMSAccessConnection.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> "" AndAlso System.IO.File.Exists(MdbFile) Then
                    Return DataAccess.MSAccess.GetTableCatalog(MdbFile, Password)
                Else
                    Throw New Exception("El nombre del archivo mdb es inválido.")
                End If
            Catch ex As Exception
                Dim strError = "CLS_BookVirtual.GetMSAccessTableCatalog: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function

        ''' <summary>
        ''' The progress values are passed by reference so the caller can read the maximum and
        ''' current progress of the load. Only non-blank file and table names are required; the file
        ''' is not checked for existence here.
        ''' </summary>
        Public Shared Function GetMsAccessTop100PreviewDatatable(MdbFile As String, Password As String, TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim dtrResultado As DataTable = Nothing
            Try
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> "" AndAlso TableName IsNot Nothing AndAlso TableName.Trim <> "" Then
                    dtrResultado = DataAccess.MSAccess.GetTop100DataTable(MdbFile, Password, TableName, ProgressMaximum, ProgressValue)
                Else
                    Throw New Exception("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Dim strError = "CLS_BookVirtual.GetMsAccessTop100PreviewDatatable: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
            Return dtrResultado
        End Function
    End Class
End Namespace
