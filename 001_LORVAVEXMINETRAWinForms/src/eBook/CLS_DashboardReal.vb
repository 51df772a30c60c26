' Runs a stored dashboard chosen by its id. It loads the dashboard's definition and variables,
' checks its parameters and turns each variable into a report question so the report answer loader
' can gather values. It then records the run in the activity log and shows the dashboard in a
' modal form. The properties are set by the caller, and of them only MdiParent is read here, as
' the owner passed to the answer loader. Failures are reported in message boxes instead of being
' thrown.
Imports LORVAVEX.MINETRA.Cons

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Base
Imports LORVAVEX.MINETRA.CoreFoundation.Tools

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Servidor


Namespace eBOOK



    Public Class CLS_DashboardReal

        Private m_Id As Integer
        Public Property Id As Integer
            Set(ByVal ValueId As Integer)

                m_Id = ValueId


            End Set
            Get
                Return m_Id
            End Get
        End Property

        Private m_MdiParent As Form
        Public Property MdiParent As Form
            Set(ByVal ValueId As Form)

                m_MdiParent = ValueId


            End Set
            Get
                Return m_MdiParent
            End Get
        End Property

        Private m_UrlDocumentation As String
        Public Property UrlDocumentation As String
            Set(ByVal ValueId As String)

                m_UrlDocumentation = ValueId


            End Set
            Get
                Return m_UrlDocumentation
            End Get
        End Property


        Private m_connectionString As String = ""
        Public Property connectionString As String
            Set(ByVal ValueId As String)

                m_connectionString = ValueId


            End Set
            Get
                Return m_connectionString
            End Get
        End Property


        ''' <summary>
        ''' SessionId is not used, and the call is forwarded with a new, empty answer list.
        ''' </summary>
        Public Function PerformDashboard(ByVal DashboardId As Integer, ByVal SessionId As Integer) As Integer

            Return PerformDashboard(DashboardId, New ArrayList)

        End Function

        ''' <summary>
        ''' The value is -1 only when an exception is caught; every other path, including the early
        ''' exit on cancelled answers, ends without a Return and so gives the Integer default 0.
        ''' </summary>
        Public Function PerformDashboard(ByVal DashboardId As Integer, ByVal DashboardAnswers As ArrayList) As Integer

            Try

                ' An id of zero or less shows a warning and does nothing else.
                If (DashboardId > 0) Then

                    Dim tmpDashboardBAL As CLS_DashboardBAL = New CLS_DashboardBAL

                    Dim tmpDashboardInfo As CLS_DashboardInfo = tmpDashboardBAL.GetEntityObject(DashboardId)
                    ' The variables are fetched before the dashboard's existence is confirmed
                    ' below.
                    Dim tmpListVariables As List(Of CLS_DashboardQuestionInfo) = tmpDashboardBAL.GetDashboardsVariables(DashboardId)

                    ' A missing record, or one whose Id is 0, is treated as a nonexistent
                    ' dashboard.
                    If (Not tmpDashboardInfo Is Nothing AndAlso tmpDashboardInfo.Id > 0) Then

                        ' When this check fails, the function ends with no message to the user.
                        If (tmpDashboardBAL.CheckParametersStatus(DashboardId) = True) Then

                            Dim tmpListQuestions As New List(Of CLS_ReportQuestionInfo)

                            For Each tmpQuestion As CLS_DashboardQuestionInfo In tmpListVariables

                                tmpListQuestions.Add(CLS_DashboardBAL.GetAsReportQuestion(tmpQuestion))

                            Next

                            Dim tmpBitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

                            With New Forms.xEBD460010
                                .Text = tmpDashboardInfo.Name.Trim.ToUpper

                                .DashboardInfo = tmpDashboardInfo

                                Dim tmpResult As Boolean = True
                                ' The flag starts True, and a False after this call means the
                                ' answers were not obtained.
                                .Answers = CLS_Report.LoadReportAnswers(MdiParent, tmpListQuestions, DashboardAnswers, tmpResult)

                                ' The form is disposed without being shown, and no log entry is
                                ' written.
                                If (tmpResult = False) Then .Dispose() : Exit Function

                                ' The log entry is written before the dialog opens, so a run is
                                ' logged even if the user closes it at once.
                                tmpBitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.PERFORMDASHBOARD, "Ejecutando el dashboard [" & .DashboardInfo.Name & "].")

                                ' ShowDialog blocks until the form closes, and only then is it
                                ' disposed.
                                .ShowDialog()
                                .Dispose()

                            End With

                        End If

                    Else
                        MessageBox.Show("Id del Dashboard no existente, Id: (" & DashboardId & ")", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Else
                    MessageBox.Show("No recibí el id del Dashboard para intentar ejecutarlo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CLS_DashboardReal.PerformDashboard: {0}", ex.Message))
                Return -1
            End Try

        End Function


    End Class


End Namespace
