' Sets up and checks a project's password, welravia and ebook databases, and reports progress
' through one shared row of a progress table. The constructor creates that table and row, and it
' fills a separate three-row step table that ImportLibrary uses. VerifyProjectDatabases runs
' fourteen numbered blocks that can resume from the Step counter. CreateProject and CopyProject
' run fixed sequences that raise the row's Value by one per stage, and they wrap any failure in a
' new exception. The heavy work goes to a business-layer class also named CLS_Project and to other
' business objects, while stages assign the globals CONFIG and gUsuario and later stages read
' CONFIG. All work runs on the calling thread, and Application.DoEvents between stages lets
' pending window messages be processed.
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Text

Public Class CLS_Project

#Region "Global variables"

    ''' <summary>
    ''' Holds the single progress row. It is created in the constructor and passed to the internal
    ''' book verification and the installed-assembly check, so they write into the same table.
    ''' </summary>
    Private m_ProgressTable As ProgressTableDataTable
    ''' <summary>
    ''' The one row that every method updates: Message holds the current stage text and Value counts
    ''' the stages that have finished.
    ''' </summary>
    Private m_ProgressRow As ProgressTableRow

    ''' <summary>
    ''' Objeto que contiene los eventos o instruccione resueltas.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ImportLibraryProgressTable As StepProgressTableDataTable

#End Region
#Region "Propiedades"
    Public Property ProgressTable() As ProgressTableDataTable
        Set(ByVal value As ProgressTableDataTable)
            m_ProgressTable = value
        End Set
        Get
            Return m_ProgressTable
        End Get
    End Property

    Public Property ProgressRow() As ProgressTableRow
        Set(ByVal value As ProgressTableRow)
            m_ProgressRow = value
        End Set
        Get
            Return m_ProgressRow
        End Get
    End Property

    Public Property ImportLibraryProgressTable() As StepProgressTableDataTable
        Set(ByVal value As StepProgressTableDataTable)
            m_ImportLibraryProgressTable = value
        End Set
        Get
            Return m_ImportLibraryProgressTable
        End Get
    End Property

    ''' <summary>
    ''' Especifica el número de paso dentro de la operación. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property [Step]() As Integer
        Set(ByVal value As Integer)
            m_Step = value
        End Set
        Get
            Return m_Step
        End Get
    End Property
    ''' <summary>
    ''' Resume point for VerifyProjectDatabases. PerformStep raises it by one, and on the next call
    ''' any block numbered below it is skipped.
    ''' </summary>
    Dim m_Step As Integer

#End Region

    ''' <summary>
    ''' Optional. When it is set, PerformStep writes each new progress value to it, and only
    ''' VerifyProjectDatabases calls PerformStep.
    ''' </summary>
    Public Property namedPipeClientStream As IO.Pipes.NamedPipeClientStream

    Sub New()

        ' No field is set yet at this point, so this always creates a fresh table.
        If ProgressTable Is Nothing Then
            ProgressTable = New ProgressTableDataTable

        End If

        ProgressRow = ProgressTable.NewProgressTableRow
        ' Eleven is only a starting maximum. CreateProject and CopyProject overwrite it with their
        ' own stage counts of 17 and 16.
        ProgressRow.Maximum = 11
        ProgressRow.Minimum = 0
        ProgressRow.Value = 0
        ProgressRow.Message = ""

        ' Adding the row lets anyone reading ProgressTable see it, and ProgressRow keeps pointing
        ' at this same row for all later updates.
        ProgressTable.Rows.Add(ProgressRow)
        ' Builds the step rows numbered 1 to 3, which ImportLibrary later looks up by number.
        FillImportLibraryTable()

    End Sub

    ''' <summary>
    ''' Verifica la estructura de una conexión con bases de datos, con estuuder pasword y ebook.
    ''' </summary>
    ''' <param name="Project"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerifyProjectDatabases(ByVal Project As CLS_ProjectInfo) As Boolean

        ' The overload called below soon replaces these two messages with its own step 1 and step
        ' 2 text.
        SendStepMessage("Paso 1: Primero verificamos que la configuración del proyecto esté llena...")
        'Validaciones.
        If Project Is Nothing OrElse Not Project.Id > 0 Then
            Throw New Exception("No ha especificado una configuración válida de proyecto.")
        End If
        SendStepMessage("Paso 2: Obtenemos el objeto tipo config99 que contiene los strings de conexión...")
        Application.DoEvents()
        ' This is the business-layer class of the same name, not this class. It builds the
        ' CLS_Config99 object that the overload below checks and stores.
        Dim objProject As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
        Dim ConnectionObject As PROCNASA.BusinessLayer.CLS_Config99 = objProject.GetConnectionStringsObject(Project)
        ' A null project, or an Id of zero or less, throws before any block runs. Otherwise the
        ' Step resume rule of the overload applies here too.
        Return VerifyProjectDatabases(ConnectionObject)

    End Function

    ''' <summary>
    ''' Verifica la estructura de una conexión con bases de datos, con estuuder pasword y ebook.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerifyProjectDatabases(ByVal ConnectionObject As PROCNASA.BusinessLayer.CLS_Config99) As Boolean

        Dim TotalSteps As Integer = 14
        ' A value of 14 or more counts as a finished run and starts again from 0, as a new
        ' instance does, so a full run always ends at 14 and the next call runs every step. A
        ' failure on step 14 leaves Step at 13, so a retry runs only steps 13 and 14.
        If [Step] >= TotalSteps Then
            [Step] = 0
        End If

        ' A block runs only when Step is at most its number, and then PerformStep raises Step. A
        ' call made with Step = 5 skips blocks 1 to 4 and runs block 5 again. A block that throws
        ' skips its PerformStep, which leaves Step one below the failed block, so that earlier
        ' block runs again on the retry.
        Dim CurrentStep As Integer = 1

        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Primero verificamos que la configuración del proyecto esté llena...", CurrentStep, TotalSteps))
            PerformStep()
        End If
        CurrentStep += 1

        ' Created once here because blocks 5, 6, 7, 10 and 12 all use it.
        Dim Project As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Obtenemos el objeto tipo config99 que contiene los strings de conexión...", CurrentStep, TotalSteps))
            Application.DoEvents()
            PerformStep()
        End If
        CurrentStep += 1

        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos que tengamos acceso a las bases de datos...", CurrentStep, TotalSteps))
            ' Only a False result is turned into this exception. An exception raised by the check
            ' itself also ends the call at this block.
            If Not ConnectionObject.VerifyConnectionToDatabases Then
                Throw New Exception("No fue posible conectar con las bases de datos de este proyecto.")
            End If
            PerformStep()
        End If
        CurrentStep += 1

        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Guardamos la configuración en el archivo lorvavex.sys...", CurrentStep, TotalSteps))
            ' Sets the global configuration. The backup in block 5 passes CONFIG, so this block
            ' has to come first.
            CONFIG = ConnectionObject
            PerformStep()
        End If
        CurrentStep += 1

        If [Step] <= CurrentStep Then
            ' Any failure while reading the client settings or making the backup is swallowed, and
            ' PerformStep still runs afterwards. A skipped or failed backup therefore never stops
            ' verification. The backup runs only when the settings exist and BackupNotification is
            ' True.
            Try
                SendStepMessage(String.Format("Paso {0}/{1}: Generar el respaldo de la base de datos actual...", CurrentStep, TotalSteps))
                Application.DoEvents()
                Dim welraviaCLient As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                Dim clientConfig As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = welraviaCLient.GetConfig
                If clientConfig IsNot Nothing Then
                    If clientConfig.BackupNotification Then
                        Project.BackupProject(CONFIG)
                    End If
                End If
            Catch ex As Exception
            End Try
            PerformStep()
        End If
        CurrentStep += 1

        '4. Validamos el schema de ebook
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Primero se verifica la estructura de la base de datos ebook...", CurrentStep, TotalSteps))
            ' The checks run in this order: ebook schema, welravia schema, signing-cycle permits,
            ' integrator permits, then passwords. An exception from any of them ends the call, and
            ' Step still points at the block before it.
            Project.VerifyEbookDatabaseSchema(ConnectionObject)
            PerformStep()
        End If
        CurrentStep += 1


        '5. Validamos el schema de welravia
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos la estructura de la base de datos del welravia...", CurrentStep, TotalSteps))
            Project.VerifyWelraviaDatabaseSchema(ConnectionObject)
            PerformStep()
        End If
        CurrentStep += 1

        '5.1 Validamos los permisivos del ciclo de firmas
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos los permisivos del ciclo de firmas...", CurrentStep, TotalSteps))
            Dim objBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            objBAL.VerificaPermisivoCicloFirmas()
            PerformStep()
        End If
        CurrentStep += 1


        '5.5 Validamos los permisivos del integrador
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos los permisivos del integrador...", CurrentStep, TotalSteps))
            Dim objBAL As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
            objBAL.VerifyIntegratorPermits()
            PerformStep()
        End If
        CurrentStep += 1

        '6. Validamos el schema de password 
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos la estructura de la base de datos de Passwords...", CurrentStep, TotalSteps))
            Project.VerifyPasswordsDatabaseSchema(ConnectionObject)
            PerformStep()
        End If
        CurrentStep += 1

        '7. Ahora validamos la estructura de los libros internos.                
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos la estructura de los books internos...                ", CurrentStep, TotalSteps))

            ' Sets the global gUsuario from a fixed login before the internal book checks run.
            gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
            Dim objectVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification
            ' Passing this table lets the book verification write its own progress into the same
            ' table that ProgressTable exposes.
            objectVerification.ProgressTable = m_ProgressTable
            objectVerification.ExecuteBookVerification()

            ' Runs in the same block as the book structure check. If either part fails in block
            ' 11, Step stays at 10, and the next call runs blocks 10 and 11 again.
            Dim objProject As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocDevueltoBAL
            objProject.VerifyDefaultTrigger()
            objProject.DeleteFieldsIfExists()

            PerformStep()
        End If
        CurrentStep += 1

        '7.1 Se ejecuta el codigo final para la verificación de la estructura de ebook.
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Ejecución final del chavo...", CurrentStep, TotalSteps))
            ' Reads the connection string from the object passed in rather than from CONFIG. Block
            ' 4 made them the same object.
            Project.FinaleBookVerificationStruct(ConnectionObject.SystemConnectionString)
            PerformStep()
        End If
        CurrentStep += 1

        '8. Se debe realizar la validación de los assemblyes resueltos en el sistema.
        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Verificamos la estructura de los programas predefinidos instalados en el proyecto...", CurrentStep, TotalSteps))
            ' This static check also writes into the shared progress table.
            CLS_AppExtAssemblyInfo.VerifyInstalledAssemblies(m_ProgressTable)
            PerformStep()
        End If
        CurrentStep += 1

        If [Step] <= CurrentStep Then
            SendStepMessage(String.Format("Paso {0}/{1}: Guardamos la version del programa en la base de datos local...", CurrentStep, TotalSteps))
            Dim objBusiness As New CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            objBusiness.Save()
            PerformStep()
        End If
        CurrentStep += 1

        ' Step is now at least 14: a fresh run ends at 14, and a resumed run ends at 15. Either
        ' way the next call resets it and runs every block. This method never returns False,
        ' because failures come out as exceptions.
        Return True

    End Function

    ''' <summary>
    ''' Called only from the constructor. The step numbers 1, 2 and 3 are the keys that
    ''' UpdateStepStatus searches for, so ImportLibrary's calls have to use the same numbers.
    ''' </summary>
    Private Sub FillImportLibraryTable()

        Try

            If ImportLibraryProgressTable Is Nothing Then
                ImportLibraryProgressTable = New StepProgressTableDataTable
            End If

            Dim objRow As StepProgressTableRow
            objRow = ImportLibraryProgressTable.NewStepProgressTableRow
            objRow._Step = 1
            objRow.StepDescription = "Creación de la base de datos de passwords."
            ImportLibraryProgressTable.Rows.Add(objRow)

            objRow = ImportLibraryProgressTable.NewStepProgressTableRow
            objRow._Step = 2
            objRow.StepDescription = "Creación de la base de datos de welravia."
            ImportLibraryProgressTable.Rows.Add(objRow)


            objRow = ImportLibraryProgressTable.NewStepProgressTableRow
            objRow._Step = 3
            objRow.StepDescription = "Creación de la base de datos de ebook."
            ImportLibraryProgressTable.Rows.Add(objRow)

        Catch ex As Exception
            ' The error is written to the console and thrown again as a new exception whose
            ' message is the method name, a colon and the caught message.
            Dim mensaje As String = String.Format("CLS_Project.FillImportLibraryTable: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the three databases one after another, each inside its own Try. A failure is
    ''' recorded in its step row, and the next creation still runs. The method returns True even if
    ''' every creation failed, so callers read the step rows to learn the outcome.
    ''' </summary>
    Public Function ImportLibrary(ByVal nProject As CLS_ProjectInfo, ByVal WindowsAuth As Boolean) As Boolean

        Dim Project As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
        If Not Project.ConfigurationIsValid(nProject, WindowsAuth) Then
            ' Exit Function without a value returns the Boolean default, False. This is the only
            ' way ImportLibrary returns False.
            Exit Function
        End If


        '1. Creamos la base de datos de passwords.
        Try

            Project.CreatePassDatabase(nProject)
            UpdateStepStatus(1, "Listo", True)
        Catch ex As Exception
            UpdateStepStatus(1, ex.Message, False)
        End Try

        '2. Creamos la base de datos de welravia.
        Try
            Project.CreateWelraviaDatabase(nProject)
            UpdateStepStatus(2, "Listo", True)
        Catch ex As Exception
            UpdateStepStatus(2, ex.Message, False)
        End Try

        '3. Creamos la base de datos de ebook.
        Try

            Project.CreateEbookDatabase(nProject)
            UpdateStepStatus(3, "Listo", True)
        Catch ex As Exception
            UpdateStepStatus(3, ex.Message, False)
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Selects rows with a filter such as "Step = 2" and updates only the first match. A step
    ''' number with no row changes nothing. The method always returns True.
    ''' </summary>
    Private Function UpdateStepStatus(ByVal [Step] As Integer, ByVal Message As String, ByVal Result As Boolean) As Boolean

        Dim dr() As StepProgressTableRow = ImportLibraryProgressTable.Select(String.Format("Step = {0}", [Step]), "", DataViewRowState.CurrentRows)
        If Not dr Is Nothing AndAlso dr.Length > 0 Then
            Dim objRow As StepProgressTableRow = dr(0)
            objRow.StepMessage = Message
            objRow.StepResult = Result
        End If

        ' Lets pending window messages run after each status change, before the next database is
        ' created.
        Application.DoEvents()
        Return True

    End Function




    ''' <summary>
    ''' Inserta en las bases de datos de ebook, welravia. password. 
    ''' </summary>
    ''' <param name="Project"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateProject(ByVal LicenseInfo As CLS_LicenseInfo, ByVal Project As CLS_ProjectInfo, ByVal CreatePassDatabase As Boolean, ByVal CreateWelraviaDatabase As Boolean, CreateEbookDatabase As Boolean, ByVal LicenseServiceProxy As CLS_LicenseServiceProxy, ByVal WindowsAuth As Boolean) As Boolean

        Try

            ' Each stage below adds 1 to Value, starting from whatever Value already holds. On a
            ' new instance Value goes from 0 to 17 across the seventeen increments, which matches
            ' this Maximum.
            ProgressRow.Maximum = 17
            ProgressRow.Message = "Paso 1: Primero verificamos que la configuración del proyecto esté llena..."
            Application.DoEvents()

            'Validaciones.
            If Project Is Nothing Then
                Throw New Exception("No ha especificado una configuración válida de proyecto.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 2: Validamos la configuracion..."
            Application.DoEvents()
            Dim objProject As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
            ' Up to this point only null has been checked. The business-layer ConfigurationIsValid
            ' makes the full check of the settings.
            If Not objProject.ConfigurationIsValid(Project, WindowsAuth) Then
                Throw New Exception("La configuración del proyeto no es válida.")
            End If

            ProgressRow.Value += 1
            ' For each database, its flag chooses between creating it, where a False result
            ' throws, and checking the schema of the database that already exists.
            If CreatePassDatabase Then
                ProgressRow.Message = "Paso 3: Creamos la base de datos de passwords..."
                Application.DoEvents()
                If Not objProject.CreatePassDatabase(Project) Then
                    Throw New Exception("No fue posible conectar con las bases de datos de este proyecto.")
                End If
            Else
                ProgressRow.Message = "Paso 3: verificamos la base de datos de passwords..."
                Application.DoEvents()
                objProject.VerifyPasswordsDatabaseSchema(Project)
            End If

            ProgressRow.Value += 1
            If CreateWelraviaDatabase Then
                ProgressRow.Message = "Paso 4: Creamos la base de datos de welravia..."
                Application.DoEvents()
                If Not objProject.CreateWelraviaDatabase(Project) Then
                    Throw New Exception("No fue posible conectar con las bases de datos de este proyecto.")
                End If
            Else
                ProgressRow.Message = "Paso 4: Verificamos la base de datos de welravia..."
                Application.DoEvents()
                objProject.VerifyWelraviaDatabaseSchema(Project)
            End If

            ProgressRow.Value += 1
            If CreateEbookDatabase Then
                ProgressRow.Message = "Paso 5: Creamos la base de datos de ebook..."
                Application.DoEvents()
                If Not objProject.CreateEbookDatabase(Project) Then
                    Throw New Exception("No fue posible conectar con las bases de datos de este proyecto.")
                End If
            Else
                ProgressRow.Message = "Paso 5: Verificamos la base de datos de ebook..."
                Application.DoEvents()
                objProject.VerifyEbookDatabaseSchema(Project)
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 6: Guardamos la configuración del LORVAVEX.Sys..."
            Application.DoEvents()
            ' CONFIG is built from the project, given its XML schema, saved and read back. Stages
            ' 7 to 9 and stage 11 take their connection strings from it.
            CONFIG = objProject.GetConnectionStringsObject(Project)
            CONFIG.LoadXMLSchema()
            CONFIG.Save()
            CONFIG.Read()

            ' Value rises here without a new message, so the progress moves past stage 6 while the
            ' stage 6 text is still shown.
            ProgressRow.Value += 1
            Application.DoEvents()

            ProgressRow.Message = "Paso 7: Ejecutamos los scripts especificos de ebook..."
            Application.DoEvents()
            objProject.EbookDatabaseVerification(CONFIG.SystemConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 8: Ejecutamos los scripts especificos de welravia..."
            Application.DoEvents()
            objProject.WelraviaDatabaseVerification(CONFIG.WelraviaConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 9: Ejecutamos los scripts especificos de passwords..."
            Application.DoEvents()
            objProject.PassDatabaseVerification(CONFIG.PassConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 10: Verificamos la estructura de los books internos...                "
            Application.DoEvents()


            ' If the fixed login is missing, the first user is used instead. The method throws
            ' only when no user exists at all.
            gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
            If (gUsuario Is Nothing) Then
                gUsuario = PROCNASA.Classes.CLS_USUARIO.GetFirstUser
                If (gUsuario Is Nothing) Then
                    Throw New Exception("No existe un usuario para poder hacer las operaciones.")
                End If
            End If
            Dim objectVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification
            objectVerification.ProgressTable = m_ProgressTable
            objectVerification.ExecuteBookVerification()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 11: Ejecutamos el script final de ebook..."
            Application.DoEvents()
            objProject.FinaleBookVerificationStruct(CONFIG.SystemConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 12: Verificamos los permisivos del ciclo de firmas..."
            Dim objBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            objBAL.VerificaPermisivoCicloFirmas()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 13: Verificamos los permisivos del integrador..."
            Dim objBALIntegrator As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
            objBALIntegrator.VerifyIntegratorPermits()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 14: Se crea la informacion de proyecto en servidor de licencias..."
            Application.DoEvents()
            ' The license service returns the new id, which overwrites Id on the caller's project
            ' object. The id is then stored as text, for example 42 becomes "42", in
            ' CONFIG.ProjectCode, and CONFIG is saved a second time.
            Project.Id = LicenseServiceProxy.CreateProject(Project)
            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 15: Volvemos a guardar el LorvavexSys con el id del proyecto..."
            Application.DoEvents()
            CONFIG.ProjectCode = CStr(Project.Id)
            CONFIG.Save()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 16: Replicamos la información de licenciamiento de manera local..."
            Application.DoEvents()
            ' Receives the project after its Id has been set by the license step above.
            objProject.SaveLicenseToLocalServer(Project, LicenseInfo)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 17: Guardamos la información del producto..."
            Application.DoEvents()
            Dim objBusiness As New CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            ' Loads the stored product entity, or starts a new one when none exists. It then sets
            ' the version before saving.
            Dim productInfo As CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = objBusiness.GetEntityObject
            If productInfo Is Nothing Then
                productInfo = New CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo
            End If

            productInfo.WelraviaVersion = "5.2.0.7"
            objBusiness.Save(productInfo)

            ProgressRow.Value += 1

            Return True

        Catch ex As Exception
            ' Uses the same wrapping as FillImportLibraryTable, so callers see
            ' "CLS_Project.CreateProject: " followed by the message of the first stage that
            ' failed.
            Dim mensaje As String = String.Format("CLS_Project.CreateProject: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try

    End Function

    ''' <summary>
    ''' Inserta en las bases de datos de ebook, welravia. password. 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CopyProject(ByVal LicenseInfo As CLS_LicenseInfo, ByVal SourceProjectInfo As CLS_ProjectInfo, ByVal TargetProjectInfo As CLS_ProjectInfo, ByVal LicenseServiceProxy As CLS_LicenseServiceProxy, ByVal WindowsAuth As Boolean) As Integer

        Try

            ' Sixteen Value increments below take a new instance from 0 to 16, which matches this
            ' Maximum.
            ProgressRow.Maximum = 16
            ProgressRow.Message = "Paso 1: Validando la configuración del proyecto origen..."
            Application.DoEvents()

            'Validaciones.
            If SourceProjectInfo Is Nothing Then
                Throw New Exception("No ha especificado una configuración válida de proyecto origen.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 2: Validando la configuración del proyecto destino..."
            Application.DoEvents()

            'Validaciones.
            If TargetProjectInfo Is Nothing Then
                Throw New Exception("No ha especificado una configuración válida de proyecto destino.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 3: Validando la conexión a la base de datos de origen..."
            Application.DoEvents()

            Dim objProject As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
            ' The source is checked only for a working connection. The target goes through the
            ' full configuration check below.
            If Not objProject.VerifyConnectionToProjectDatabases(SourceProjectInfo) Then
                Throw New Exception("No es posible conectarse a las bases de datos que desea copiar.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 4: Validando la configuración del proyecto destino."
            Application.DoEvents()

            If Not objProject.ConfigurationIsValid(TargetProjectInfo, WindowsAuth) Then
                Throw New Exception("La configuración del proyeto destino no es válida.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 5: Copiando la base de datos de password..."
            Application.DoEvents()

            Dim objSMO As New PROCNASA.DataAccess.CLS_SMO
            ' Databases are copied in order: passwords, welravia, then ebook. The first copy
            ' that returns False throws, and the remaining steps do not run.
            If Not objSMO.CopyDatabase(New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.PasswordServer, SourceProjectInfo.PasswordUser, SourceProjectInfo.PasswordPassword, SourceProjectInfo.PasswordDatabase), New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.PasswordServer, TargetProjectInfo.PasswordUser, TargetProjectInfo.PasswordPassword, TargetProjectInfo.PasswordDatabase)) Then
                Throw New Exception("Ocurrió un problema por lo cual la base de datos de password no pudo ser copiada.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 6: Copiando la base de datos de welravia..."
            Application.DoEvents()
            If Not objSMO.CopyDatabase(New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.WelraviaServer, SourceProjectInfo.WelraviaUser, SourceProjectInfo.WelraviaPassword, SourceProjectInfo.WelraviaDatabase), New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.WelraviaServer, TargetProjectInfo.WelraviaUser, TargetProjectInfo.WelraviaPassword, TargetProjectInfo.WelraviaDatabase)) Then
                Throw New Exception("Ocurrió un problema por lo cual la base de datos de welravia no pudo ser copiada.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 7: Copiando la bae de datos de ebook..."
            Application.DoEvents()
            If Not objSMO.CopyDatabase(New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(SourceProjectInfo.EbookServer, SourceProjectInfo.EbookUser, SourceProjectInfo.EbookPassword, SourceProjectInfo.EbookDatabase), New PROCNASA.DataAccess.EntityObjects.CLS_SQLConnectionInfo(TargetProjectInfo.EbookServer, TargetProjectInfo.EbookUser, TargetProjectInfo.EbookPassword, TargetProjectInfo.EbookDatabase)) Then
                Throw New Exception("Ocurrió un problema por lo cual la base de datos de ebook no pudo ser copiada.")
            End If

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 8: Guardamos la configuración del LORVAVEX.Sys..."
            Application.DoEvents()
            ' From here on the global CONFIG points at the target, so every later script and check
            ' runs against the copied databases.
            CONFIG = objProject.GetConnectionStringsObject(TargetProjectInfo)
            CONFIG.LoadXMLSchema()
            CONFIG.Save()
            CONFIG.Read()

            ProgressRow.Value += 1
            Application.DoEvents()

            ProgressRow.Message = "Paso 9: Ejecutamos los scripts especificos de ebook..."
            Application.DoEvents()
            objProject.EbookDatabaseVerification(CONFIG.SystemConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 10: Ejecutamos los scripts especificos de welravia..."
            Application.DoEvents()
            objProject.WelraviaDatabaseVerification(CONFIG.WelraviaConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 11: Ejecutamos los scripts especificos de passwords..."
            Application.DoEvents()
            objProject.PassDatabaseVerification(CONFIG.PassConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 12: Verificamos la estructura de los books internos...                "
            Application.DoEvents()

            ' Sets gUsuario from the fixed login before the book checks, as VerifyProjectDatabases
            ' does.
            gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
            Dim objectVerification As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification
            objectVerification.ProgressTable = m_ProgressTable
            objectVerification.ExecuteBookVerification()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 13: Ejecutamos los scripts finales de ebook..."
            Application.DoEvents()
            objProject.FinaleBookVerificationStruct(CONFIG.SystemConnectionString)

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 14: Guardamos la version del programa en la base de datos local..."
            Application.DoEvents()
            Dim objBusiness As New CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            ' Here product info is saved before the license stages, which is the reverse of
            ' CreateProject's order.
            objBusiness.Save()

            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 15: Se crea la informacion de proyecto en servidor de licencias..."
            Application.DoEvents()

            ' The id from the license service is kept in this local variable and becomes the
            ' return value.
            Dim ProjectId As Integer = LicenseServiceProxy.CreateProject(TargetProjectInfo)
            ProgressRow.Value += 1
            ProgressRow.Message = "Paso 16: Replicamos la información de licenciamiento de manera local..."
            Application.DoEvents()
            objProject.SaveLicenseToLocalServer(TargetProjectInfo, LicenseInfo)

            ProgressRow.Value += 1

            Return ProjectId

        Catch ex As Exception
            ' Same wrapping as in CreateProject, with "CLS_Project.CopyProject: " as the prefix.
            Dim mensaje As String = String.Format("CLS_Project.CopyProject: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try

    End Function

    ''' <summary>
    ''' Each finished block adds 10 to Value and 1 to Step, so a fresh run of all fourteen blocks
    ''' raises Value by 140. When a pipe is set, the value is sent as text; for example,
    ''' "[PROGRESS]30" is sent after the third block on a new instance.
    ''' </summary>
    Private Sub PerformStep()
        ProgressRow.Value += 10
        [Step] += 1
        Application.DoEvents()
        If namedPipeClientStream IsNot Nothing Then
            SendMessagePipe("[PROGRESS]" & ProgressRow.Value.ToString)
        End If

    End Sub
    ''' <summary>
    ''' Only sets the message. Value and Step are left alone, so the stage text and the progress
    ''' count change separately.
    ''' </summary>
    Private Sub SendStepMessage(ByVal Message As String)
        ProgressRow.Message = Message
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Callers test the stream for Nothing first, as PerformStep does. The ASCII bytes go straight
    ''' onto the pipe with nothing between one message and the next.
    ''' </summary>
    Private Sub SendMessagePipe(ByVal Message As String)
        Dim messageBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Message)
        namedPipeClientStream.Write(messageBytes, 0, messageBytes.Length)
    End Sub

End Class
