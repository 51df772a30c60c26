' Keeps the step lists that the installer and updater screens show as DataTables, one row per
' step, and records every step change in a timestamped text log. The shared ProcessTable and
' VerifyTable are built and reset by the Fill functions. The instance methods then find a step's
' row by its enum value minus one and rewrite its status image, message or progress. Status cells
' hold PNG bytes taken from StatusImageCollection by StatusStepType index, so that collection must
' be set before any table is filled or changed. The log path comes from PathFiles.MainPath and
' SatelliteInfo on first use, and the product and project overloads of FillDefaultStepsUpdate
' return new tables that are not kept in the shared fields.
Imports LORVAVEX.MINETRA.Common.Classes
Imports DevExpress.Utils
Imports System.IO

Namespace Classes

    Public Class CLS_Process
        ''' <summary>
        ''' Backing store for the main step table. FillDefaultSteps and the Boolean overload of
        ''' FillDefaultStepsUpdate both reset and refill this same instance, so whichever ran last
        ''' decides which step list the row positions follow.
        ''' </summary>
        Private Shared _ProcessTable As System.Data.DataTable

        ''' <summary>
        ''' Shared, so every CLS_Process instance and any control bound to it see the same table.
        ''' The step-change methods index it directly and raise if it has not been filled first.
        ''' </summary>
        Public Shared Property ProcessTable As System.Data.DataTable
            Get
                Return _ProcessTable
            End Get
            Set(ByVal value As System.Data.DataTable)
                _ProcessTable = value
            End Set
        End Property

#Region "Verify"
        ''' <summary>
        ''' Backing store for the pre-check table. FillDefaultStepsVerify fills it with five rows
        ''' and FillDefaultVerifyRequirement with four, and both reuse this instance and its
        ''' columns.
        ''' </summary>
        Private Shared _VerifyTable As System.Data.DataTable

        ''' <summary>
        ''' Has ID, Tarea, Estatus and Mensaje but no Proceso column, so progress values can only be
        ''' set on ProcessTable.
        ''' </summary>
        Public Shared Property VerifyTable As System.Data.DataTable
            Get
                Return _VerifyTable
            End Get
            Set(ByVal value As System.Data.DataTable)
                _VerifyTable = value
            End Set
        End Property

#End Region


        ''' <summary>
        ''' ImageCollection that contains images to show step current status.
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared _StatusImageCollection As ImageCollection
        ''' <summary>
        ''' Images are read by position, so index 0 must be the waiting image, 1 processing, 2
        ''' completed and 3 error, matching the StatusStepType values.
        ''' </summary>
        Public Shared Property StatusImageCollection As ImageCollection
            Get
                Return _StatusImageCollection
            End Get
            Set(ByVal value As ImageCollection)
                _StatusImageCollection = value
            End Set
        End Property

        Private Shared _SatelliteInfo As CLS_SatelliteInfo
        ''' <summary>
        ''' CreateLogFile and WriteOnLog read Satellite and Version from this object to name the log
        ''' file, so it must be set before the first log line. If it is Nothing, building the name
        ''' raises inside their swallowed Try blocks, the name stays empty and nothing is logged.
        ''' </summary>
        Public Shared Property SatelliteInfo As CLS_SatelliteInfo
            Get
                Return _SatelliteInfo
            End Get
            Set(ByVal value As CLS_SatelliteInfo)
                _SatelliteInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Values 1 to 7 equal the row positions plus one in the table from FillDefaultSteps, which
        ''' the Rows(step - 1) lookups depend on. Wrong has no row, and passing it to those methods
        ''' would index past the table.
        ''' </summary>
        Public Enum StepType
            SearchSatellite = 1
            DownloadSatellite = 2
            UnzipSatellite = 3
            MoveFiles = 4
            BackupDB = 5
            CHK = 6
            DeleteZip = 7
            Wrong = 99
        End Enum

        ''' <summary>
        ''' Values 1 to 10 follow the row order of the Boolean overload of FillDefaultStepsUpdate.
        ''' The product overload uses the same values in its ID column but leaves out BackupDB and
        ''' CHK, and the project overload uses only those two.
        ''' </summary>
        Public Enum StepTypeUpdate
            SearchSatellite = 1
            DownloadSatellite = 2
            KillProcess = 3
            BackupFiles = 4
            CompressFiles = 5
            BackupDB = 6
            UnzipSatellite = 7
            MoveFiles = 8
            CHK = 9
            DeleteZip = 10
            Wrong = 99
        End Enum

        ''' <summary>
        ''' Connection to Dependence map to VerifyTable rows 0 to 4 as built by
        ''' FillDefaultStepsVerify. _Completed has no row, so passing it to ChangeStepVerify or
        ''' ChangeVerifyStatusStep would index past the table. After FillDefaultVerifyRequirement,
        ''' Dependence has no row either.
        ''' </summary>
        Public Enum VerifySteps
            Connection = 1
            PermissionFolder = 2
            AvaliableSpace = 3
            BackupPermission = 4
            Dependence = 5
            _Completed = 99
        End Enum

        ''' <summary>
        ''' Starts at zero because each value is used directly as the image index in
        ''' GetImageFromCollection.
        ''' </summary>
        Public Enum StatusStepType
            _Waiting = 0
            _Processing = 1
            _Completed = 2
            _Error = 3
        End Enum


        ''' <summary>
        ''' Execute a Change Step in main steps execution, the change step includes change Image Status of each step and set progress to each one.
        ''' </summary>
        ''' <param name="oldStep">
        ''' Current Step.
        ''' </param>
        ''' <param name="StatusOldStep">
        ''' Current Status for current or 'old' step.
        ''' </param>
        ''' <param name="NewStep">
        ''' Next Step to update.
        ''' </param>
        ''' <param name="comment"></param>
        ''' <remarks></remarks>
        Public Sub ChangeStep(ByVal oldStep As StepType, ByVal StatusOldStep As StatusStepType, _
                          ByVal NewStep As StepType, ByVal comment As String)
            ' The old step only receives its final image, while the new step receives the
            ' processing image and the comment, and both transitions are logged. Any failure, such
            ' as an unfilled table or a step with no row, is rethrown as a plain Exception whose
            ' message is prefixed with "ChangeStep:" and carries no inner exception.
            Try

                ' The row index is the enum value minus one. For example, StepType.UnzipSatellite
                ' (3) edits row 2, which is the Descomprimir ZIP row built by FillDefaultSteps.
                ProcessTable.Rows(oldStep - 1).BeginEdit()
                ProcessTable.Rows(oldStep - 1)("Estatus") = GetImageFromCollection(StatusOldStep)
                ProcessTable.Rows(oldStep - 1).EndEdit()

                ' Written after the edit, reading ID and Tarea back from the row. For example,
                ' step 3 gives "[<now>] Fin de Paso 3 - Descomprimir ZIP".
                WriteOnLog(String.Format("[{2}] Fin de Paso {0} - {1} ", _
                                         ProcessTable.Rows(oldStep - 1)("ID").ToString, _
                                         ProcessTable.Rows(oldStep - 1)("Tarea").ToString, Date.Now.ToLocalTime))

                ' Only a non-empty comment is bracketed, so an empty one stays empty and matches
                ' the empty Mensaje that every Fill function starts each row with.
                If Not String.IsNullOrEmpty(comment) Then
                    comment = String.Format("[{0}]", comment)
                End If


                ' The new step is addressed the same way as the old one. Passing the same step as
                ' old and new therefore first writes its final image and then overwrites it with
                ' the processing image.
                ProcessTable.Rows(NewStep - 1).BeginEdit()
                ProcessTable.Rows(NewStep - 1)("Estatus") = GetImageFromCollection(StatusStepType._Processing)
                ' The format string uses only argument {1}, so when the comment differs, the
                ' existing message is replaced by the bracketed comment rather than extended. For
                ' example, comment "intento 2" turns Mensaje into "[intento 2]". An empty comment
                ' on a row that already has text clears that text.
                If Not ProcessTable.Rows(NewStep - 1)("Mensaje") = comment Then
                    ProcessTable.Rows(NewStep - 1)("Mensaje") = String.Format("{1}", ProcessTable.Rows(NewStep - 1)("Mensaje"), comment)
                End If
                ProcessTable.Rows(NewStep - 1).EndEdit()

                WriteOnLog(String.Format("[{2}] Inicia Paso {0} - {1} ", _
                                         ProcessTable.Rows(NewStep - 1)("ID").ToString, _
                                         ProcessTable.Rows(NewStep - 1)("Tarea").ToString, Date.Now.ToLocalTime))

            Catch ex As Exception
                Throw New Exception(String.Format("ChangeStep: {0}", ex.Message))
            End Try
        End Sub


        ''' <summary>
        ''' Execute a Change Step in Verify steps execution, the change step includes change Image Status of each step and set progress to each one.
        ''' </summary>
        ''' <param name="oldStep">
        ''' Current Step.
        ''' </param>
        ''' <param name="StatusOldStep">
        ''' Current Status for current or 'old' step.
        ''' </param>
        ''' <param name="NewStep">
        ''' Next Step to update.
        ''' </param>
        ''' <param name="comment"></param>
        Public Sub ChangeStepVerify(ByVal oldStep As VerifySteps, ByVal StatusOldStep As VerifySteps, _
                          ByVal NewStep As VerifySteps, ByVal comment As String)
            Try

                ' This guard lets the first call of a run pass 0 as oldStep. In that case only the
                ' new step is marked and no "Fin de Paso" line is written.
                If oldStep > 0 Then
                    ' The old row gets no new image or message here, because BeginEdit and EndEdit
                    ' with nothing in between leave it unchanged. Its final status comes from
                    ' ChangeVerifyStatusStep, which writes both the image and the message.
                    VerifyTable.Rows(oldStep - 1).BeginEdit()
                    VerifyTable.Rows(oldStep - 1).EndEdit()

                    WriteOnLog(String.Format("[{2}] Fin de Paso {0} - {1} ", _
                                             VerifyTable.Rows(oldStep - 1)("ID").ToString, _
                                             VerifyTable.Rows(oldStep - 1)("Tarea").ToString, Date.Now.ToLocalTime))

                End If

                If Not String.IsNullOrEmpty(comment) Then
                    comment = String.Format("[{0}]", comment)
                End If


                ' Same handling of the new step as in ChangeStep: the processing image is set, and
                ' the message is replaced by the bracketed comment when it differs. A NewStep with
                ' no row, such as _Completed (99 gives index 98), raises and is rethrown with the
                ' "ChangeStep:" prefix.
                VerifyTable.Rows(NewStep - 1).BeginEdit()
                VerifyTable.Rows(NewStep - 1)("Estatus") = GetImageFromCollection(StatusStepType._Processing)
                If Not VerifyTable.Rows(NewStep - 1)("Mensaje") = comment Then
                    VerifyTable.Rows(NewStep - 1)("Mensaje") = String.Format("{1}", VerifyTable.Rows(NewStep - 1)("Mensaje"), comment)
                End If
                VerifyTable.Rows(NewStep - 1).EndEdit()

                WriteOnLog(String.Format("[{2}] Inicia Paso {0} - {1} ", _
                                         VerifyTable.Rows(NewStep - 1)("ID").ToString, _
                                         VerifyTable.Rows(NewStep - 1)("Tarea").ToString, Date.Now.ToLocalTime))

            Catch ex As Exception
                Throw New Exception(String.Format("ChangeStep: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Change Current Step to Requested status.
        ''' </summary>
        ''' <param name="_Step">Step to be changed.</param>
        ''' <param name="StatusStep">New Status.</param>
        ''' <param name="msg">Message to show for Current step.</param>
        ''' <remarks></remarks>
        Public Sub ChangeVerifyStatusStep(ByVal _Step As VerifySteps, ByVal StatusStep As StatusStepType, ByVal msg As String)
            ' Unlike ChangeStep, the message is always overwritten, even with an empty string, and
            ' it is repeated at the end of the log line. For example, step 2 with "sin acceso"
            ' gives "[<now>] Resultado de Paso 2 - Permisos de disco : sin acceso".
            Try
                VerifyTable.Rows(_Step - 1).BeginEdit()
                VerifyTable.Rows(_Step - 1)("Estatus") = GetImageFromCollection(StatusStep)
                VerifyTable.Rows(_Step - 1)("Mensaje") = msg
                VerifyTable.Rows(_Step - 1).EndEdit()

                WriteOnLog(String.Format("[{2}] Resultado de Paso {0} - {1} : {3} ", _
                                         VerifyTable.Rows(_Step - 1)("ID").ToString, _
                                         VerifyTable.Rows(_Step - 1)("Tarea"), Date.Now.ToLocalTime, msg))

            Catch ex As Exception
                Throw New Exception(String.Format("ChangeStatusStep: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Change Current Step to Requested status.
        ''' </summary>
        ''' <param name="_Step">Step to be changed.</param>
        ''' <param name="StatusStep">New Status.</param>
        ''' <remarks></remarks>
        Public Sub ChangeStatusStep(ByVal _Step As StepType, ByVal StatusStep As StatusStepType)
            ' Sets only the image and leaves Mensaje and Proceso untouched. The log puts
            ' "INCOMPLETO" right after the timestamp bracket for any status other than _Completed.
            ' For example, _Error on step 4 gives "[<now>]INCOMPLETO Fin de Paso 4 - Mover a
            ' Principal", while a completed step gets an empty marker.
            Try
                ProcessTable.Rows(_Step - 1).BeginEdit()
                ProcessTable.Rows(_Step - 1)("Estatus") = GetImageFromCollection(StatusStep)
                ProcessTable.Rows(_Step - 1).EndEdit()

                WriteOnLog(String.Format("[{2}]{3} Fin de Paso {0} - {1} ", _
                                         ProcessTable.Rows(_Step - 1)("ID").ToString, _
                                         ProcessTable.Rows(_Step - 1)("Tarea"), Date.Now.ToLocalTime, IIf(Not StatusStep = StatusStepType._Completed, "INCOMPLETO", String.Empty)))

            Catch ex As Exception
                Throw New Exception(String.Format("ChangeStatusStep: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Sets current Step With Error Status and Connect Interruption message to him to stop steps execution.
        ''' </summary>
        ''' <param name="paso">Current Step that gets connecting Interruption.</param>
        ''' <param name="ErrorMessage">Connection Interruption message to Current Step</param>
        ''' <remarks></remarks>
        Public Sub InterruptStep(ByVal paso As StepType, ByVal ErrorMessage As String)
            ' Has no Try block, so an unfilled table or an out-of-range step raises the original
            ' exception instead of a prefixed one. The message is replaced, not appended, before
            ' the error image is set. The log line puts the message after the step, as in "[<now>]
            ' INTERRUPCIÓN en paso 2 - Descargar producto. <message>".
            ProcessTable.Rows(paso - 1).BeginEdit()
            ProcessTable.Rows(paso - 1)("Mensaje") = ErrorMessage
            ProcessTable.Rows(paso - 1)("Estatus") = GetImageFromCollection(StatusStepType._Error)
            ProcessTable.Rows(paso - 1).EndEdit()

            WriteOnLog(String.Format("[{3}] INTERRUPCIÓN en paso {0} - {1}. {2} ", _
                                     ProcessTable.Rows(paso - 1)("ID").ToString, _
                                     ProcessTable.Rows(paso - 1)("Tarea"), ErrorMessage, Date.Now.ToLocalTime))
        End Sub

        ''' <summary>
        ''' Select the row in ProcessTable that corresponds with paso parameter.
        ''' </summary>
        ''' <param name="paso">Current Step.</param>
        ''' <remarks></remarks>
        Public Sub SetStepAsCurrent(ByVal paso As StepType)
            For Each SpecRow As System.Data.DataRow In ProcessTable.Rows
                SpecRow.BeginEdit()

                SpecRow.EndEdit()
            Next
        End Sub

        ''' <summary>
        ''' Appends with a single space as separator and has no Try block. On a row whose message is
        ''' still empty, the result starts with a space: "" plus "falló" gives " falló". Nothing is
        ''' logged.
        ''' </summary>
        Public Sub AddMessageToStep(ByVal paso As StepType, ByVal ErrorMessage As String)
            ProcessTable.Rows(paso - 1).BeginEdit()
            ProcessTable.Rows(paso - 1)("Mensaje") = String.Format("{0} {1}", ProcessTable.Rows(paso - 1)("Mensaje").ToString, ErrorMessage)
            ProcessTable.Rows(paso - 1).EndEdit()
        End Sub

        ''' <summary>
        ''' Create ProcessTable with Columns: ID, Tarea, Estatus, Proceso and previously filled values for each step.
        ''' </summary>
        ''' <param name="OnlyUpdateDlls"></param>
        ''' <param name="doBackup"></param>
        ''' <returns>ProcessTable with Steps Creation.</returns>
        ''' <remarks></remarks>
        Public Shared Function FillDefaultSteps(ByVal OnlyUpdateDlls As Boolean, ByVal doBackup As Boolean) As System.Data.DataTable
            ' Reuses the shared table, so anything already bound to ProcessTable sees the reset.
            ' Columns are added only on the first call, and Rows are added in StepType order so
            ' that each row's position equals its value minus one.
            Try
                If _ProcessTable Is Nothing Then
                    _ProcessTable = New System.Data.DataTable
                End If
                If _ProcessTable.Columns.Count = 0 Then
                    _ProcessTable.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    _ProcessTable.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    ' Typed Byte() to hold the PNG bytes that GetImageFromCollection returns.
                    _ProcessTable.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    _ProcessTable.Columns.Add(ColumnNames.Proceso, System.Type.GetType("System.Int32"))
                    _ProcessTable.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                End If
                ' Clearing instead of recreating keeps the same DataTable object, so references
                ' already handed out through ProcessTable stay valid while state from a previous
                ' run is dropped.
                _ProcessTable.Rows.Clear()

                Dim row As System.Data.DataRow

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.SearchSatellite
                row(ColumnNames.Tarea) = "Buscar producto"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.DownloadSatellite
                row(ColumnNames.Tarea) = "Descargar producto"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.UnzipSatellite
                row(ColumnNames.Tarea) = "Descomprimir ZIP"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.MoveFiles
                row(ColumnNames.Tarea) = "Mover a Principal"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.BackupDB
                row(ColumnNames.Tarea) = "Respaldar Base de Datos"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.CHK
                row(ColumnNames.Tarea) = "Actualizar BD"
                ' When OnlyUpdateDlls is true, the database step starts already finished:
                ' completed image, progress 100 and the message "Ya se ha actualizado". IIf
                ' evaluates both GetImageFromCollection calls whichever way the test goes.
                row(ColumnNames.Estatus) = IIf(OnlyUpdateDlls, GetImageFromCollection(StatusStepType._Completed), GetImageFromCollection(StatusStepType._Waiting))
                row(ColumnNames.Proceso) = IIf(OnlyUpdateDlls, 100, 0)
                row(ColumnNames.Mensaje) = IIf(OnlyUpdateDlls, "Ya se ha actualizado", String.Empty)
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepType.DeleteZip
                row(ColumnNames.Tarea) = "Eliminar Zip"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                Return _ProcessTable
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultSteps: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Create ProcessTable with the default update steps.
        ''' </summary>
        ''' <param name="OnlyUpdateDlls"></param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shared Function FillDefaultStepsUpdate(ByVal OnlyUpdateDlls As Boolean, ByVal doBackup As Boolean) As System.Data.DataTable
            ' Same reuse of the shared ProcessTable as FillDefaultSteps, but with the ten
            ' StepTypeUpdate rows, which add stop-process, file-backup and compression steps
            ' before the database backup. The instance methods take StepType, so a StepType value
            ' addresses the row at the same position. For example, StepType.UnzipSatellite (3)
            ' lands on the Detener Procesos row here.
            Try
                If _ProcessTable Is Nothing Then
                    _ProcessTable = New System.Data.DataTable
                End If
                If _ProcessTable.Columns.Count = 0 Then
                    _ProcessTable.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    _ProcessTable.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    _ProcessTable.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    _ProcessTable.Columns.Add(ColumnNames.Proceso, System.Type.GetType("System.Int32"))
                    _ProcessTable.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                End If
                _ProcessTable.Rows.Clear()

                Dim row As System.Data.DataRow

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.SearchSatellite
                row(ColumnNames.Tarea) = "Buscar producto"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.DownloadSatellite
                row(ColumnNames.Tarea) = "Descargar producto"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.KillProcess
                row(ColumnNames.Tarea) = "Detener Procesos"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.BackupFiles
                row(ColumnNames.Tarea) = "Respaldar archivos de versión actual"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.CompressFiles
                row(ColumnNames.Tarea) = "Comprimiendo archivos de versión actual"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.BackupDB
                row(ColumnNames.Tarea) = "Respaldar Base de Datos"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.UnzipSatellite
                row(ColumnNames.Tarea) = "Descomprimir ZIP"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.MoveFiles
                row(ColumnNames.Tarea) = "Mover a Principal"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.CHK
                row(ColumnNames.Tarea) = "Actualizar BD"
                ' Same OnlyUpdateDlls handling as in FillDefaultSteps, here applied to the ninth
                ' row.
                row(ColumnNames.Estatus) = IIf(OnlyUpdateDlls, GetImageFromCollection(StatusStepType._Completed), GetImageFromCollection(StatusStepType._Waiting))
                row(ColumnNames.Proceso) = IIf(OnlyUpdateDlls, 100, 0)
                row(ColumnNames.Mensaje) = IIf(OnlyUpdateDlls, "Ya se ha actualizado", String.Empty)
                _ProcessTable.Rows.Add(row)

                row = _ProcessTable.NewRow
                row(ColumnNames.ID) = StepTypeUpdate.DeleteZip
                row(ColumnNames.Tarea) = "Eliminar Zip"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Proceso) = 0
                row(ColumnNames.Mensaje) = String.Empty
                _ProcessTable.Rows.Add(row)

                Return _ProcessTable
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultStepsUpdate: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Create VerifyTable with the default verify steps.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function FillDefaultStepsVerify() As System.Data.DataTable
            ' Builds five rows, one per VerifySteps value from Connection to Dependence, reusing
            ' the shared VerifyTable. It uses the single-argument GetImageFromCollection, so the
            ' images come from the shared StatusImageCollection.
            Try
                If _VerifyTable Is Nothing Then
                    _VerifyTable = New System.Data.DataTable
                End If
                If _VerifyTable.Columns.Count = 0 Then
                    ' Columns are added through the VerifyTable property, which returns the same
                    ' instance just assigned to _VerifyTable.
                    VerifyTable.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    VerifyTable.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    VerifyTable.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    VerifyTable.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                End If
                _VerifyTable.Rows.Clear()

                Dim row As System.Data.DataRow

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.Connection
                row(ColumnNames.Tarea) = "Coneccion a Internet"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.PermissionFolder
                row(ColumnNames.Tarea) = "Permisos de disco"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.AvaliableSpace
                row(ColumnNames.Tarea) = "Espacio Disponible"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.BackupPermission
                row(ColumnNames.Tarea) = "Respaldo BD"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.Dependence
                row(ColumnNames.Tarea) = "Depende de otro producto"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                Return _VerifyTable
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultStepsVerify: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Set progressValue to CurrentStep in ProcessTable.
        ''' </summary>
        ''' <param name="CurrentStep">Step to set a progress.</param>
        ''' <param name="ProgressValue">Progress Value for CurrentStep.</param>
        ''' <remarks></remarks>
        Public Sub SetProgressToStep(ByVal CurrentStep As StepType, ByVal ProgressValue As Integer)
            Try
                ' The value is stored as given, with no clamping. The builders start rows at 0 and
                ' mark an already finished step with 100, so that is the range the rest of the
                ' table holds. Nothing is logged.
                ProcessTable.Rows(CurrentStep - 1).BeginEdit()
                ProcessTable.Rows(CurrentStep - 1)("Proceso") = ProgressValue
                ProcessTable.Rows(CurrentStep - 1).EndEdit()
            Catch ex As Exception
                Throw New Exception(String.Format("SetProgressToStep: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Add Message to Current Step In ProcessTable.
        ''' </summary>
        ''' <param name="CurrentStep">Step to set Message.</param>
        ''' <param name="Message">Message that CurrentStep will have.</param>
        ''' <remarks></remarks>
        Public Sub SetMessageToStep(ByVal CurrentStep As StepType, ByVal Message As String)
            Try
                ' Replaces the whole message, unlike AddMessageToStep, which appends. Nothing is
                ' logged.
                ProcessTable.Rows(CurrentStep - 1).BeginEdit()
                ProcessTable.Rows(CurrentStep - 1)("Mensaje") = Message
                ProcessTable.Rows(CurrentStep - 1).EndEdit()
            Catch ex As Exception
                Throw New Exception(String.Format("SetMessageToStep: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Create Process Table with Columns: ID, Tarea, Estatus, Mensaje and filled it to show the current Update Execution Guide.
        ''' </summary>
        ''' <returns>DataTable with the steps of each product for Update Execution Guide.</returns>
        ''' <remarks></remarks>
        Public Shared Function FillDefaultStepsUpdate(ByVal ProductsInfo As List(Of CLS_SatelliteInstaller.CLS_ProductInfo) _
                                                      , ByVal StatusImageCollection As ImageCollection) As DataTable
            ' Builds a new, unshared table with eight rows per product, in list order.
            ' StepIndicator counts 1 to 8 within each product, while ID keeps the StepTypeUpdate
            ' value. Because BackupDB (6) and CHK (9) are skipped, the two diverge from the Unzip
            ' row on: indicator 6 has ID 7, 7 has 8 and 8 has 10. With two products the table has
            ' 16 rows and the second product starts at row 8, so the ID-minus-one lookups of the
            ' instance methods do not fit it.
            Try
                ' A null or empty list raises here. The catch below rewraps it as
                ' "FillDefaultStepsUpdate: No se recibió la lista de productos a actualizar.".
                If ProductsInfo Is Nothing OrElse Not ProductsInfo.Count > 0 Then
                    Throw New Exception("No se recibió la lista de productos a actualizar.")
                End If

                Dim tabProcess As System.Data.DataTable = New System.Data.DataTable

                If tabProcess.Columns.Count = 0 Then
                    tabProcess.Columns.Add("StepIndicator", System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    tabProcess.Columns.Add(ColumnNames.Proceso, System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Producto, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Version, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.NombreLargo, System.Type.GetType("System.String"))
                End If

                For Each SpecProduct In ProductsInfo

                    ' NombreLargo joins the upper-cased, trimmed name and the trimmed new version,
                    ' so " abc " and "2.1 " give "ABC v2.1". A product with a null Name or
                    ' NewVersion raises and aborts the whole table.
                    Dim Prdname As String = String.Format("{0} v{1}", SpecProduct.Name.Trim.ToUpper, SpecProduct.NewVersion.Trim)

                    'Search Product.
                    Dim row As System.Data.DataRow

                    row = tabProcess.NewRow
                    row("StepIndicator") = 1
                    row(ColumnNames.ID) = StepTypeUpdate.SearchSatellite
                    row(ColumnNames.Tarea) = "Buscar Satellite"
                    ' Images come from the collection passed in, not from the shared property, so
                    ' this overload does not depend on StatusImageCollection being set.
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Download Product.
                    row = tabProcess.NewRow
                    row("StepIndicator") = 2
                    row(ColumnNames.ID) = StepTypeUpdate.DownloadSatellite
                    row(ColumnNames.Tarea) = "Descargar satellite"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Kill Processes
                    row = tabProcess.NewRow
                    row("StepIndicator") = 3
                    row(ColumnNames.ID) = StepTypeUpdate.KillProcess
                    row(ColumnNames.Tarea) = "Detener Procesos"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Backup Files
                    row = tabProcess.NewRow
                    row("StepIndicator") = 4
                    row(ColumnNames.ID) = StepTypeUpdate.BackupFiles
                    row(ColumnNames.Tarea) = "Respaldando archivos de versión actual"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Compress Files.
                    row = tabProcess.NewRow
                    row("StepIndicator") = 5
                    row(ColumnNames.ID) = StepTypeUpdate.CompressFiles
                    row(ColumnNames.Tarea) = "Comprimiendo archivos de versión actual"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Unzip Product.
                    row = tabProcess.NewRow
                    row("StepIndicator") = 6
                    row(ColumnNames.ID) = StepTypeUpdate.UnzipSatellite
                    row(ColumnNames.Tarea) = "Descomprimir ZIP"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Move Product.
                    row = tabProcess.NewRow
                    row("StepIndicator") = 7
                    row(ColumnNames.ID) = StepTypeUpdate.MoveFiles
                    row(ColumnNames.Tarea) = "Mover a Principal"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                    'Delete Zip file.
                    row = tabProcess.NewRow
                    row("StepIndicator") = 8
                    row(ColumnNames.ID) = StepTypeUpdate.DeleteZip
                    row(ColumnNames.Tarea) = "Eliminar Zip"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                    row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                    row(ColumnNames.NombreLargo) = Prdname
                    tabProcess.Rows.Add(row)

                Next


                Return tabProcess
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultStepsUpdate: {0}", ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Also returns a new table, with a ProyectoId column and no StepIndicator. Each project
        ''' with at least one product yields one database-backup row followed by one update row per
        ''' product, while projects whose product list is Nothing or empty add nothing. An empty
        ''' ProjectsList returns an empty table, and a null one raises in the loop and is rewrapped
        ''' with the method prefix.
        ''' </summary>
        Public Shared Function FillDefaultStepsUpdate(ByVal ProjectsList As List(Of CLS_SatelliteInstaller.CLS_ProjectInfo), ByVal StatusImageCollection As ImageCollection) As DataTable
            Try
                Dim tabProcess As System.Data.DataTable = New System.Data.DataTable

                If tabProcess.Columns.Count = 0 Then
                    tabProcess.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    tabProcess.Columns.Add(ColumnNames.Proceso, System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Producto, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.Version, System.Type.GetType("System.String"))
                    tabProcess.Columns.Add(ColumnNames.ProyectoId, System.Type.GetType("System.Int32"))
                    tabProcess.Columns.Add(ColumnNames.NombreLargo, System.Type.GetType("System.String"))
                End If

                For Each SpecProject In ProjectsList

                    If SpecProject.ProductsListInfo Is Nothing OrElse Not SpecProject.ProductsListInfo.Count > 0 Then
                        Continue For
                    End If

                    ' For example, project Id 3 with configuration name "Prod" gives "[3] - Prod",
                    ' which is written into NombreLargo on every row of that project.
                    Dim PrjectName As String = String.Format("[{0}] - {1}", SpecProject.Id, SpecProject.ConfigurationName)


                    Dim row As System.Data.DataRow

                    'Backup Databases.
                    row = tabProcess.NewRow
                    ' The backup row leaves Producto and Version unset, so they hold DBNull; only
                    ' the product rows fill them.
                    row(ColumnNames.ID) = StepTypeUpdate.BackupDB
                    row(ColumnNames.Tarea) = "Respaldar bases de datos"
                    row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                    row(ColumnNames.Proceso) = 0
                    row(ColumnNames.Mensaje) = String.Empty
                    row(ColumnNames.ProyectoId) = SpecProject.Id
                    row(ColumnNames.NombreLargo) = PrjectName
                    tabProcess.Rows.Add(row)

                    For Each SpecProduct In SpecProject.ProductsListInfo

                        'Update Databases.
                        row = tabProcess.NewRow
                        row(ColumnNames.ID) = StepTypeUpdate.CHK
                        ' Adds one CHK row per product, so a project with two products gives three
                        ' rows in total. Tarea reads, for example, "Actualizar ABC v2.1".
                        row(ColumnNames.Tarea) = String.Format("Actualizar {0} v{1}", SpecProduct.Name.Trim.ToUpper, SpecProduct.NewVersion.Trim)
                        row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                        row(ColumnNames.Proceso) = 0
                        row(ColumnNames.Mensaje) = String.Empty
                        row(ColumnNames.Producto) = SpecProduct.Name.Trim.ToUpper
                        row(ColumnNames.Version) = SpecProduct.NewVersion.Trim
                        row(ColumnNames.ProyectoId) = SpecProject.Id
                        row(ColumnNames.NombreLargo) = PrjectName
                        tabProcess.Rows.Add(row)

                    Next


                Next


                Return tabProcess
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultStepsUpdate: {0}", ex.Message))
            End Try
        End Function
#Region "VERIFY"
        ''' <summary>
        ''' Same as FillDefaultStepsVerify but without the Dependence row, leaving four rows. Images
        ''' are read through the two-argument overload from the shared StatusImageCollection. It
        ''' resets the same shared VerifyTable, so calling either builder discards the other's rows.
        ''' Failures surface with the "FillDefaultStepsVerify:" prefix.
        ''' </summary>
        Public Shared Function FillDefaultVerifyRequirement() As System.Data.DataTable
            Try
                If _VerifyTable Is Nothing Then
                    _VerifyTable = New System.Data.DataTable
                End If
                If _VerifyTable.Columns.Count = 0 Then
                    VerifyTable.Columns.Add(ColumnNames.ID, System.Type.GetType("System.Int32"))
                    VerifyTable.Columns.Add(ColumnNames.Tarea, System.Type.GetType("System.String"))
                    VerifyTable.Columns.Add(ColumnNames.Estatus, System.Type.GetType("System.Byte[]"))
                    VerifyTable.Columns.Add(ColumnNames.Mensaje, System.Type.GetType("System.String"))
                End If
                _VerifyTable.Rows.Clear()

                Dim row As System.Data.DataRow

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.Connection
                row(ColumnNames.Tarea) = "Coneccion a Internet"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.PermissionFolder
                row(ColumnNames.Tarea) = "Permisos de disco"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.AvaliableSpace
                row(ColumnNames.Tarea) = "Espacio Disponible"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                row = _VerifyTable.NewRow
                row(ColumnNames.ID) = VerifySteps.BackupPermission
                row(ColumnNames.Tarea) = "Respaldo BD"
                row(ColumnNames.Estatus) = GetImageFromCollection(StatusImageCollection, StatusStepType._Waiting)
                row(ColumnNames.Mensaje) = String.Empty
                _VerifyTable.Rows.Add(row)

                Return _VerifyTable
            Catch ex As Exception
                Throw New Exception(String.Format("FillDefaultStepsVerify: {0}", ex.Message))
            End Try
        End Function


#End Region


        ''' <summary>
        ''' The single source of the column names used by every builder. The step-change methods
        ''' spell the same names as literals ("ID", "Tarea", "Estatus", "Mensaje", "Proceso"), so
        ''' renaming a constant also means changing those strings.
        ''' </summary>
        Public Class ColumnNames
            Public Const ID As String = "ID"
            Public Const Tarea As String = "Tarea"
            Public Const Estatus As String = "Estatus"
            Public Const Proceso As String = "Proceso"
            Public Const Mensaje As String = "Mensaje"
            Public Const Producto As String = "Producto"
            Public Const Version As String = "Version"
            Public Const ProyectoId As String = "ProyectoId"
            Public Const NombreLargo As String = "NombreLargo"
        End Class

        ''' <summary>
        ''' Holds log, download and backup paths as shared state. LogFullFileName is an instance
        ''' property over the shared field, so every instance reads and writes one value, the same
        ''' one that CreateLogFile and WriteOnLog fill directly.
        ''' </summary>
        Public Class PathFiles
            Public Shared _LogFullFileName As String
            Private Shared _BakupFullFolderName As String
            Public Shared _BackupFullFileName As String

            Public Property LogFullFileName As String
                Get
                    Return _LogFullFileName
                End Get
                Set(ByVal value As String)
                    _LogFullFileName = value
                End Set
            End Property

            Public Const LogFileName As String = "LogInstall_"
            ''' <summary>
            ''' Visual Basic strings have no escape sequences, so each "\\" here is two backslash
            ''' characters in the value.
            ''' </summary>
            Public Const DownloadFolderName As String = "\\_VersionesMinetra\\Downloads\\"
            Public Const BakupFolderName As String = "\\_VersionesMinetra\\VersionAnterior\\BackUp_"


            ''' <summary>
            ''' Root folder for the log. CreateLogFile and WriteOnLog append "\_VersionesMinetra\"
            ''' to it, so "C:\App" gives the folder "C:\App\_VersionesMinetra\", while a trailing
            ''' backslash on MainPath would double the separator.
            ''' </summary>
            Public Shared Property MainPath As String
            Public Shared Property DownloadFullFolderName As String
            Public Shared Property DownloadFullFileName As String

            Public Shared Property BackupFullFolderName As String
                Get
                    Return _BakupFullFolderName
                End Get
                Set(ByVal value As String)
                    _BakupFullFolderName = value
                End Set
            End Property

            Public Const LorvavexSys As String = "Lorvavex.sys"

            Public Shared Property BackupFullFileName As String
                Get
                    Return _BackupFullFileName
                End Get
                Set(ByVal value As String)
                    _BackupFullFileName = value
                End Set
            End Property
        End Class


        ''' <summary>
        ''' Creates a Log file.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub CreateLogFile()
            ' Only fixes the log file name and makes sure its folder exists; the file itself is
            ' created by the first WriteOnLog append. Once a name is set, later calls keep it, so
            ' one run writes a single file. Every error, including a Nothing SatelliteInfo, is
            ' swallowed and leaves the name empty.
            Try
                If String.IsNullOrEmpty(PathFiles._LogFullFileName) Then
                    Dim s_Folder As String = String.Format("{0}\_VersionesMinetra\", PathFiles.MainPath)
                    System.IO.Directory.CreateDirectory(s_Folder)
                    ' Satellite and Version are joined with no separator, then a 14-digit
                    ' yyyyMMddHHmmss stamp follows. With MainPath "C:\App", Satellite "ABC" and
                    ' Version "1.0" the name is
                    ' C:\App\_VersionesMinetra\LogInstall_ABC1.0-<stamp>.txt.
                    PathFiles._LogFullFileName = String.Format("{0}{1}{2}{3}-{4}.txt", s_Folder, PathFiles.LogFileName, _SatelliteInfo.Satellite, _SatelliteInfo.Version, Date.Now.ToString("yyyyMMddHHmmss"))
                End If
            Catch ex As Exception

            End Try
        End Sub


        ''' <summary>
        ''' Stores a new value in log file.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub WriteOnLog(ByVal text As String)
            ' Builds the same name as CreateLogFile when none is set yet, so logging works even if
            ' CreateLogFile was never called. Empty text is ignored. Any I/O or naming error is
            ' swallowed, so a logging failure never interrupts the step that logs.
            Try
                If String.IsNullOrEmpty(text) Then Exit Sub
                If String.IsNullOrEmpty(PathFiles._LogFullFileName) Then
                    Dim s_Folder As String = String.Format("{0}\_VersionesMinetra\", PathFiles.MainPath)
                    If Not Directory.Exists(s_Folder) Then Directory.CreateDirectory(s_Folder)
                    PathFiles._LogFullFileName = String.Format("{0}{1}{2}{3}-{4}.txt", s_Folder, PathFiles.LogFileName, _SatelliteInfo.Satellite, _SatelliteInfo.Version, Date.Now.ToString("yyyyMMddHHmmss"))
                End If

                ' AppendLine adds a line break, so each call adds one line unless the text
                ' contains its own breaks. AppendAllText creates the file if it does not exist
                ' yet.
                Dim sb As New Text.StringBuilder
                sb.AppendLine(text)
                System.IO.File.AppendAllText(PathFiles._LogFullFileName, sb.ToString)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Returns the whole lines in Log file.
        ''' </summary>
        ''' <returns>Array of Strings</returns>
        ''' <remarks></remarks>
        Public Shared Function ReadLogFile() As String()
            ' Returns Nothing instead of raising when no name has been set or the file cannot be
            ' read, so callers must check for Nothing.
            Try
                Return System.IO.File.ReadAllLines(PathFiles._LogFullFileName)
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' True only for 8, which is one past DeleteZip (7), the last StepType row. It therefore
        ''' reports completion once a step number has advanced beyond the final row.
        ''' </summary>
        Public Function isFinished(ByVal paso As Integer) As Boolean
            If paso = 8 Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' The same test for the update list: 11 is one past DeleteZip (10), the last
        ''' StepTypeUpdate value.
        ''' </summary>
        Public Function isFinishedUpdate(ByVal paso As Integer) As Boolean
            If paso = 11 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Encodes the image at index StatusStype from the shared collection as PNG bytes for the
        ''' Estatus column. Returns Nothing on any failure, for example when StatusImageCollection
        ''' is unset or holds fewer images than the index, so callers receive Nothing instead of an
        ''' exception.
        ''' </summary>
        Public Shared Function GetImageFromCollection(ByVal StatusStype As StatusStepType) As Byte()
            Try
                Dim outstream As MemoryStream = New MemoryStream
                ' A fresh PNG encoding is made on every call, and ToArray copies the stream's
                ' contents, so each row holds its own byte array.
                StatusImageCollection.Images(StatusStype).Save(outstream, System.Drawing.Imaging.ImageFormat.Png)
                Return outstream.ToArray
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Retrieves the Image with StatusStype passed like parameter.
        ''' </summary>
        ''' <param name="StatusImageCollection">Image Collection.</param>
        ''' <param name="StatusStype">Status Step Type requested.</param>
        ''' <returns>Byte Array</returns>
        ''' <remarks></remarks>
        Public Shared Function GetImageFromCollection(ByVal StatusImageCollection As ImageCollection, ByVal StatusStype As StatusStepType) As Byte()
            ' Same encoding as the other overload, but using the collection passed in. Inside this
            ' method the parameter hides the shared property of the same name.
            Try
                Dim outstream As MemoryStream = New MemoryStream
                StatusImageCollection.Images(StatusStype).Save(outstream, System.Drawing.Imaging.ImageFormat.Png)
                Return outstream.ToArray
            Catch ex As Exception
                Return Nothing
            End Try
        End Function


    End Class

End Namespace
