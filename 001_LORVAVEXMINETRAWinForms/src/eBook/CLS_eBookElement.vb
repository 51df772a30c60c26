' Gives one entry point for running eBook elements: subsets, reports, stored procedures, books,
' views, OLAP cubes, integrators and task lists, each by opening the matching form or helper
' class. The session-based overloads of ExecuteProcedure and ExecuteTaskList read prefixed session
' variables into a Hashtable. They then call the Hashtable overload, which does the real work.
' MdiParentForm is passed on to subsets opened by session and to cubes, so they can open inside
' the main window; most other forms are shown modally and disposed when closed.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.FieldManagement
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Namespace eBook
Public Class CLS_eBookElement
    Private m_MdiParentForm As Form

    Public Property MdiParentForm() As Form
        Get
            Return m_MdiParentForm
        End Get
        Set(ByVal value As Form)
            m_MdiParentForm = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the session overload, this one does not pass MdiParentForm to the subset.
    ''' </summary>
    Public Function ExecuteSubSet(ByVal SubSetId As Integer, ByVal ParameterValues As Hashtable, Optional ByVal AllowEditLayout As Boolean = False) As Boolean
        Dim clase_tablaeb As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
        Return clase_tablaeb.PerformSubSet(SubSetId, ParameterValues, AllowEditLayout)
    End Function

    Public Function ExecuteSubSet(ByVal SubSetId As Integer, ByVal SessionId As Integer, Optional ByVal AllowEditLayout As Boolean = False) As Boolean
        Dim clase_tablaeb As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset With {.MdiParentForm = MdiParentForm}
        Return clase_tablaeb.PerformSubSet(SubSetId, SessionId, AllowEditLayout)
    End Function

    Public Function ExecuteReport(ByVal ReportId As Integer, ByVal SessionId As Integer) As Boolean
        Dim clase_reporte As New CLS_Report
        clase_reporte.PerformReport(ReportId, SessionId)
        Return True
    End Function

    Public Function ExecuteProcedure(ByVal ProcedureId As Integer, ByVal SessionId As Integer) As Boolean
        Dim answers As New Hashtable
        Dim ValorVariable As String, variables As CLS_SESS_VARS
        Dim existevariable As Boolean

        ' With no session, or a session that reports ID 0, answers stays empty and the ProcedureId
        ' argument is used unchanged.
        If SessionId > 0 Then
            variables = New CLS_SESS_VARS(SessionId)

            Dim strTemplate As String = "PROC."

            If (variables.getSessionId <> 0) Then
                ValorVariable = variables.getVar(String.Format("{0}PROCEDURE_ID", strTemplate), existevariable)
                ' A non-empty PROC.PROCEDURE_ID session variable replaces the ProcedureId
                ' argument. A value that does not convert to Integer is ignored, and the argument
                ' is kept.
                If (ValorVariable.Length > 0) Then
                    Try
                        ProcedureId = CType(ValorVariable, Integer)
                    Catch ex As Exception

                    End Try
                End If
                For cnt As Integer = 1 To 9

                    ' Reads PROC.FILTER_RESP01 through PROC.FILTER_RESP09 and stores each
                    ' non-empty value under the key without the PROC. prefix. For example,
                    ' FILTER_RESP03 is the key the Hashtable overload looks up for the third
                    ' parameter.
                    ValorVariable = variables.getVar(String.Format("{0}FILTER_RESP{1}", strTemplate, String.Format("0{0}", cnt)), existevariable)
                    If (ValorVariable.Length > 0) Then
                        Try
                            answers.Add(String.Format("FILTER_RESP0{0}", cnt), ValorVariable)
                        Catch ex As Exception

                        End Try
                    End If
                Next
            End If
        End If
        Return ExecuteProcedure(ProcedureId, answers)
    End Function

    Public Function ExecuteBook(ByVal BookId As Integer) As Boolean
        Return ExecuteBook(BookId, Nothing)
    End Function

    Public Function ExecuteBook(ByVal BookId As Integer, ByVal ParameterValues As Hashtable) As Boolean
        Dim frm_mantenimiento As New xEBC110014
        With frm_mantenimiento
            .BookId = BookId
            .ParameterValues = ParameterValues

            ' A DOC_NUMBER entry restricts the form to that single document; without it, only
            ' BookId and ParameterValues are set.
            If ParameterValues IsNot Nothing AndAlso ParameterValues.ContainsKey("DOC_NUMBER") Then
                .DocumentNumber = ParameterValues("DOC_NUMBER")
                .OnlyOneDocument = True
            End If

            .ShowDialog()
            .Dispose()
        End With

        Return True
    End Function

    Public Function ExecuteView(ByVal ViewId As Integer, ByVal ParameterValues As Hashtable) As Boolean
        Dim SISTEMA_VISTA As New CoreFoundation.eBook.BusinessLayer.CLS_View(ViewId)
        ' A view ID that finds no view (Id 0 or less) returns False without opening anything.
        ' Otherwise the book form opens in view mode over the view's book, with the view ID as
        ' TemplateId.
        If (SISTEMA_VISTA.Id > 0) Then
            Dim frm_mantenimiento As New xEBC110014
            With frm_mantenimiento
                .isView = True
                .BookId = SISTEMA_VISTA.BookId
                .TemplateId = SISTEMA_VISTA.Id
                .ParameterValues = ParameterValues

                If ParameterValues.ContainsKey("DOC_NUMBER") Then
                    .DocumentNumber = ParameterValues("DOC_NUMBER")
                    .OnlyOneDocument = True
                    .ReadOnly = False
                End If

                .ShowDialog()
                .Dispose()
            End With

            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Returns False whatever happens in the cube form; errors from opening it are shown by
    ''' CLS_OLAPCube and not passed on.
    ''' </summary>
    Public Function ExecuteCube(ByVal CubeId As Integer) As Boolean
        Dim frm_OlapCube As New CLS_OLAPCube
        With frm_OlapCube
            .MdiParent = MdiParentForm
            .OlapCubeId = CubeId

            .PerformOlapCube()

        End With

        Return False
    End Function

    ''' <summary>
    ''' Se utiliza para ejecutar los integradores configurables que se definan para realizar transacciones con otras empresas
    ''' </summary>
    ''' <param name="IdIntegrador"></param>
    ''' <param name="IdCliente"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteIntegrador(ByVal IdIntegrador As Integer, ByVal IdCliente As Integer) As Boolean
        Dim frm_Integrador As New Forms.xEBC850010

        With frm_Integrador
            .idConfigIntegrador = IdIntegrador
            .ClientId = IdCliente
            .ShowDialog()
            .Dispose()
        End With

        Return True
    End Function
    Public Function ExecuteIntegrador(ByVal IdIntegrador As Integer) As Boolean
        Dim frm_IntegradorXtra As New Forms.xEBC860010

        With frm_IntegradorXtra
            .CtrL_SeguimientoEmpresas1.idConfigIntegrador = IdIntegrador
            .ShowDialog()
            .Dispose()
        End With

        Return True
    End Function

    Public Function ExecuteProcedure(ByVal IdProcedure As Integer, ByVal Answers As Hashtable) As Boolean
        Dim proceduresBAL As New CLS_ProceduresDbBAL
        Dim parametersBAL As New CLS_ProgramParametersBAL
        Dim procedure_db As CLS_ProceduresDbInfo
        Dim parameters As List(Of CLS_ProgramParametersInfo)

        procedure_db = proceduresBAL.GetEntityObjects(IdProcedure)
        parameters = parametersBAL.GetEntityObjectsList(IdProcedure)

        ' Procedures that have parameters go through the parameter form, with the answers as
        ' defaults; those without parameters are executed directly.
        If Not parameters Is Nothing AndAlso parameters.Count > 0 Then
            'Pasar respuestas a los parámetros de entrada
            If (Not Answers Is Nothing AndAlso Answers.Count > 0) Then
                ' Answers are matched to parameters by position: the parameter at index i reads
                ' key FILTER_RESP0 followed by i + 1. So index 2 reads FILTER_RESP03 and index 9
                ' reads FILTER_RESP010. Parameters without a matching key keep their stored
                ' default.
                For cntParams As Integer = 0 To parameters.Count - 1
                    Dim keyName As String = String.Format("FILTER_RESP0{0}", cntParams + 1)
                    If (parameters.Count > cntParams AndAlso Answers.ContainsKey(keyName)) Then
                        parameters(cntParams).DefaultValue = Answers(keyName)
                    End If
                Next

            End If

            Using frm_parameters As New Forms.xEBD190010
                With frm_parameters
                    .ProcedureInfo = procedure_db
                    .ProgramParameters = parameters
                    .ShowDialog()
                End With

            End Using

        Else
            Dim frm_parameters As New Common.Forms.xWaitForm
            frm_parameters.Show()
            ' DoEvents lets the wait form paint before the stored procedure call blocks the UI
            ' thread.
            Application.DoEvents()
            Try
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteStoredProcedure(procedure_db.Name, Answers, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString, 0)
            Finally
                frm_parameters.Close()
            End Try
            MessageBox.Show("Proceso terminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        Return True
    End Function

    Public Function ExecuteTaskList(ByVal TaskListId As Integer, ByVal SessionId As Integer) As Boolean
        Dim answers As New Hashtable
        Dim ValorVariable As String, variables As CLS_SESS_VARS
        Dim existevariable As Boolean

        If SessionId > 0 Then
            variables = New CLS_SESS_VARS(SessionId)

            Dim strTemplate As String = "LISTA."

            If (variables.getSessionId <> 0) Then

                ' Reads LISTA.GLOBAL_VAR_0 through LISTA.GLOBAL_VAR_9 and skips empty values.
                For cnt As Integer = 0 To 9

                    ValorVariable = variables.getVar(String.Format("{0}GLOBAL_VAR_{1}", strTemplate, String.Format("{0}", cnt)), existevariable)
                    If (ValorVariable.Length > 0) Then
                        Try
                            ' Fills skipped indexes with Nothing so each key's position matches
                            ' its number. For example, if only variables 0 and 3 have values, keys
                            ' GLOBAL_VAR_1 and GLOBAL_VAR_2 are added as Nothing before
                            ' GLOBAL_VAR_3, giving four entries.
                            For gap As Integer = answers.Count To cnt - 1
                                answers.Add(String.Format("GLOBAL_VAR_{0}", gap), Nothing)
                            Next
                            answers.Add(String.Format("GLOBAL_VAR_{0}", cnt), ValorVariable)
                        Catch ex As Exception

                        End Try
                    End If
                Next
            End If
        End If
        Return ExecuteTaskList(TaskListId, answers)
    End Function

    ''' <summary>
    ''' Se utiliza para ejecutar las listas de tareas configuradas en e-book
    ''' </summary>
    ''' <param name="IdTaskList"></param>
    ''' <param name="Answers">Variables globales</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteTaskList(ByVal IdTaskList As Integer, ByVal Answers As Hashtable) As Boolean
        Using TaskListView As New Forms.xEBP180010
            TaskListView.TaskList_Id = IdTaskList
            ' With no answers, Global_Variables is left unset and the form gets only the task list
            ' ID.
            If Answers IsNot Nothing AndAlso Answers.Count > 0 Then
                Dim variables As New List(Of String)
                For i As Integer = 0 To Answers.Count - 1
                    ' Values are placed in the ordinal order of their keys, so element i is the
                    ' value of the i-th key. For the single-digit keys GLOBAL_VAR_0 to
                    ' GLOBAL_VAR_9 this is numeric order, while a key like GLOBAL_VAR_10 would
                    ' sort before GLOBAL_VAR_2.
                    variables.Add(Answers(Answers.Keys.Cast(Of Object).OrderBy(Function(k) k.ToString(), StringComparer.Ordinal).ElementAtOrDefault(i)))
                Next
                TaskListView.Global_Variables = variables.ToArray
            End If
            TaskListView.ShowDialog()
        End Using
        Return True
    End Function
End Class
End Namespace
