Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Data
Imports LORVAVEX.MINETRA.WinForms.Welravia
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.Utils


Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Declaración de Variables"


#Region "Variables"

#Region "Variables a nivel Documento"

#End Region

#End Region

#Region "Objetos"

#End Region

    ' Manejo de CRM

    'Manejo de Bitácora
    Private m_argsDocument As String = ""
    Private m_ParameterValues As Hashtable 'Tabla de parámetros 

#End Region

#Region "Controles"

#End Region

#Region "Métodos de la forma"

#Region "Búsqueda del documento"


#Region "Contenedores"

    Private Sub FindDocument(DocumentNumber As Integer)
        SetProgramMessage("Obteniendo datos del documento...")
        Try
            ' A zero or negative number only shows a message. The form is neither cleared nor
            ' searched.
            If DocumentNumber > 0 Then
                ' Limpiar los datos
                ClearForm()

                ' CAMBIO A NIVEL DE USUARIO
                ' redefine el filtro al realizar la búsqueda.
                Dim filtro_final As String
                ' The predefined filter is wrapped in parentheses so an OR inside it does not bind
                ' with the appended AND. Example: "a=1 OR b=2" becomes "(a=1 OR b=2) AND num_doc >
                ' 0".
                filtro_final = IIf(Me.PredefinedFilter.Trim() <> String.Empty, "(" + Me.PredefinedFilter + ") AND ", "")

                ' Si tiene permiso de editar documentos de otros usuarios no aplica esta restricción
                If Not gUsuario.Permisos(0) AndAlso gUsuario.Permisos(8) Then
                    filtro_final += String.Format("usuario = '{0}' and num_doc > 0", gUsuario.Login.Replace("'", "''"))
                Else
                    filtro_final += "num_doc > 0"
                End If


                ' EL DOCUMENTO SELECCIONADO, DE ESTA ENCONTRARSE NO HARÁ UN REFRESCO DE LOS
                ' Objetos de DETALLE
                m_BookDoc.SetNumDocto(DocumentNumber, filtro_final)

                If Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                    '  Elementos de la forma
                    Me.picEdit.Visible = True
                    'Llenar con valores los controles
                    If Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NUM_DOC")) AndAlso Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("CVE_ENC")) Then
                        Me.objDocumentUI.SetDocumentNumber(m_BookDoc.dtEnc)
                    End If
                    If m_BookDoc.dtEnc.Columns.Contains("folio") AndAlso Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("folio")) Then
                        Me.objCRM.setNumDocto(CInt(m_BookDoc.dtEnc.Rows(0).Item("folio")))
                    End If
                    FireDocumentSelectionChanged()
                Else
                    MessageBox.Show("El documento seleccionado no existe", "Información",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtNumDoc.Focus()
                End If
            Else
                MessageBox.Show("No recibí el número de documento.", "Información",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch eD As Exception
            MessageBox.Show("EC110013.FindDocument: " + eD.Message)
        Finally
            Me.ProgramMessageBarStaticItem.Caption = ""
            PerformStep()
        End Try
    End Sub


    ''' <summary>
    ''' Inicializa un documento nuevo, es decir, borrar cualquier valor para comenzar a capturar informacion sin datos previos. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NewDocument()

        SetProgramMessage("Generando documento nuevo...")
        Try
            ' Término y limpieza
            ' Asegurar la limpieza del número de documento
            ' limpia el textbox que contiene el número de documento
            ' este hecho disparará el evento de determinación de si hay nuevo documento
            Me.txtNumDoc.Text = ""
            Me.txtNumDoc.Focus()
            ' Si el texto contenido es vacío hará el refresco de datos
            Me.bEnableEvents = True
            Me.ProcessTabKey(True)
            Me.bEnableEvents = False

        Catch eC As Exception
            MessageBox.Show("Error en la función EC110013.NewDocument(" & eC.TargetSite.Name & "): " & eC.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SetProgramMessage("")
            PerformStep()
        End Try
    End Sub

    ''' <summary>
    ''' Sub para la ejecucion de listas de tareas.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExecuteTaskLists()
        Dim GlobalVariables As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BOOK_GLOVALVARIABLES()
        Dim i_TaskList As Integer = 0, Data As DataTable, BLL As CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
        Dim Global_Variables() As String, Global_Variable As CLS_BOOK_GLOVALVARIABLES

        Try
            If Not m_objBook Is Nothing AndAlso (m_objBook.TaskList1 > 0 OrElse m_objBook.TaskList2 > 0) Then
                Me.BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID, CLS_BitacoraInfo.eType.eBook_Accion, String.Format("eBookCaptura: Book [{0}] Intenta la ejecución de una lista de tareas [{1}/{2}]", m_objBook.Name, m_objBook.TaskList1, m_objBook.TaskList2))

                ' Antes de ejecutar la lista de tareas, se buscan las
                ' variables globales para el libro actual.
                ' Si existen variables globales se ejecuta el ciclo
                ' para obtener los valores de las variables.
                GlobalVariables = CLS_BOOK_GLOVALVARIABLES.getGlobalVars(m_objBook.Id)
                If Not GlobalVariables Is Nothing AndAlso GlobalVariables.Length > 0 Then

                    Global_Variables = New String() {}
                    ' Values are appended in the order of the global variables, one per matching
                    ' control. A variable with no matching control adds nothing, and one that
                    ' matches several controls adds several entries, so positions do not always
                    ' line up with the variable list. With no global variables, the array stays
                    ' Nothing and is passed on as is.
                    For Each Global_Variable In GlobalVariables
                        If Not Global_Variable Is Nothing Then
                            If Me.pnlEncabezado.Controls.Contains(Me.tbcEncabezado) Then

                                For Each tbpEncabezado As DevExpress.XtraTab.XtraTabPage In Me.tbcEncabezado.TabPages
                                    For Each ctrEncabezado In tbpEncabezado.Controls

                                        ' Only controls whose direct base type is CTRL_BASE are
                                        ' considered, and only those placed directly on a tab page
                                        ' or on the panel. Field names are compared trimmed and
                                        ' case-insensitively.
                                        If GetType(CTRL_BASE).Equals(ctrEncabezado.GetType.BaseType) AndAlso CType(ctrEncabezado, CTRL_BASE).Field.FieldName.Trim.ToUpper = Global_Variable.BookField.Trim.ToUpper Then
                                            ' ReDim Preserve grows the array by one element.
                                            ' Example: with length 2, the new value goes to index
                                            ' 2.
                                            ReDim Preserve Global_Variables(Global_Variables.Length)
                                            Global_Variables(Global_Variables.Length - 1) = CType(ctrEncabezado, CTRL_BASE).Editor.Text.Trim
                                        End If
                                    Next
                                Next
                            Else

                                For Each ctrEncabezado In Me.pnlEncabezado.Controls

                                    If GetType(CTRL_BASE).Equals(ctrEncabezado.GetType.BaseType) AndAlso CType(ctrEncabezado, CTRL_BASE).Field.FieldName.Trim.ToUpper = Global_Variable.BookField.Trim.ToUpper Then
                                        ReDim Preserve Global_Variables(Global_Variables.Length)
                                        Global_Variables(Global_Variables.Length - 1) = CType(ctrEncabezado, CTRL_BASE).Editor.Text.Trim
                                    End If
                                Next

                            End If
                        End If
                    Next

                End If

                ' When both lists are set and differ, the user picks one. Cancelling the picker
                ' leaves i_TaskList at 0, so nothing is saved or run.
                If m_objBook.TaskList1 > 0 AndAlso m_objBook.TaskList2 > 0 Then
                    If m_objBook.TaskList1 = m_objBook.TaskList2 Then
                        i_TaskList = m_objBook.TaskList1
                    Else
                        'Preguntar
                        Data = New DataTable("TaskLists")
                        Data.Columns.Add("Id", GetType(Integer))
                        Data.Columns.Add("TaskList", GetType(String))
                        BLL = New CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
                        Dim Row As DataRow = Data.NewRow
                        Row.Item("Id") = m_objBook.TaskList1
                        Row.Item("TaskList") = BLL.GetTaskListName(m_objBook.TaskList1)

                        Data.Rows.Add(Row)

                        Row = Data.NewRow
                        Row.Item("Id") = m_objBook.TaskList2
                        Row.Item("TaskList") = BLL.GetTaskListName(m_objBook.TaskList2)

                        Data.Rows.Add(Row)

                        Dim DataRow As DataRow = PROCNASA.Funciones.ayudaF4x_(Data, "", "Tareas Disponibles", "Id", "Id", "TaskList", "Tarea", "", "", "", "")
                        If Not DataRow Is Nothing Then i_TaskList = CType(DataRow.Item("id"), Integer)
                    End If
                Else
                    If m_objBook.TaskList1 > 0 Then
                        i_TaskList = m_objBook.TaskList1
                    ElseIf m_objBook.TaskList2 > 0 Then
                        i_TaskList = m_objBook.TaskList2
                    End If
                End If
                ' AndAlso means the document is only saved when a task list was actually chosen.
                If i_TaskList > 0 AndAlso SaveDocumentToExecuteThisOption() Then
                    Using tareas As New MINETRA.WinForms.Welravia.SC240020(i_TaskList)

                        tareas.Global_Variables = Global_Variables
                        tareas.ShowDialog()
                    End Using

                End If
            Else
                MessageBox.Show("No existen listas configuradas.")
            End If
        Catch eL As Exception
            MessageBox.Show("Error en la función executeTaskList(" & eL.TargetSite.Name & "): " & eL.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region


#Region "Atributos"

    ''' <summary>
    ''' Aumenta la barra de progreso en 1 punto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PerformStep()
        Try
            If Not ProgressBarEditItem.EditValue Is Nothing Then ProgressBarEditItem.EditValue += 1
        Catch eP As Exception
            MessageBox.Show("Error en la función PerformStep: " & eP.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

    Private Sub LoadDocument()
        Try
            ' Progress starts at half so the steps that follow fill the rest.
            ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum / 2
            ProgressBarEditItem.Visibility = BarItemVisibility.Always

            SetProgramMessage("Obteniendo datos del documento...")

            ' En caso de preguntar si se quiere abandonar el documento
            ' siempre y cuando no se desea abandonar
            If VerifyChanges() Then
                If MessageBox.Show("Ha realizado cambios ¿Desea guardarlos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    bEnableEvents = True
                    ' The typed number is kept and restored because saving can clear the number
                    ' box. This way the requested document is still looked up afterwards.
                    Dim text As String = Me.txtNumDoc.Text
                    Me.SaveBarButtonItem.PerformClick()
                    bEnableEvents = False
                    Me.ProcessTabKey(True)
                    Me.txtNumDoc.Text = text
                End If
            End If

            SetProgramMessage("Obteniendo datos del documento...")
            ' Si hay número de documento se intenta encontrar el documento capturado
            If Me.txtNumDoc.Text.Trim() <> String.Empty Then
                FindDocument(CInt(Me.txtNumDoc.Text.Trim()))
            Else
                ' Si no hay cambios o se ha respondido que no hay cambios entonces
                ' se procede con un nuevo documento.
                ClearForm()
                If m_BookDoc.dtEnc.Columns.Contains("RowGuid") Then
                    ' The default is set before NewRow so each new header row gets a fresh
                    ' RowGuid.
                    m_BookDoc.dtEnc.Columns("RowGuid").DefaultValue = System.Guid.NewGuid()
                End If
                Dim rwEnc As DataRow = m_BookDoc.dtEnc.NewRow
                If Not m_BookDoc Is Nothing Then m_BookDoc.dtEnc.Rows.Add(rwEnc)

                ' Defaults are applied from the argument string first and then from the parameter
                ' table.
                Me.objDocumentUI.InitDefaultValues(Me.m_argsDocument)
                Me.objDocumentUI.InitDefaultValues(Me.ParameterValues)
                Me.objDocumentUI.InitializeEnvironmentVariables()
                Me.objDocumentUI.SetHelpDescription()
                FireNewDocumentCreating()
            End If
            Me.ProgramMessageBarStaticItem.Caption = ""
            ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum
        Catch eE As Exception
            MessageBox.Show(String.Format("LoadDocument: {0}", eE.Message))
        End Try
    End Sub

#Region "Validaciones"

#Region "Contenedores"

#End Region

#Region "Atributos"

#End Region

#End Region

#End Region

#Region "Métodos CLASS"

    ''' <summary>
    ''' Verifica que exista el documento para poder realizar la ejecucion de una lista de tareas
    ''' </summary>
    ''' <returns>Verdadero o Falso</returns>
    ''' <remarks></remarks>

    Private Function SaveDocumentToExecuteThisOption() As Boolean
        ' When the save button is not fully visible, nothing is saved and True is returned. False
        ' is returned only when the user declines to save a new document or its save fails.
        If SaveBarButtonItem.Visibility = BarItemVisibility.Always Then
            If Not String.IsNullOrEmpty(Me.txtNumDoc.Text.Trim) Then
                'Documento existe
                SaveDocument(False)
            Else
                'Documento no existe, preguntar si desea guardar el documento.
                If MessageBox.Show("El documento no se ha guardado. Debe primero guardar este documento para poder utilizar esta opción. ¿Desea guardar el documento?",
                                    "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'Guardar el documento.

                    Dim savedNumber As Integer = SaveDocument(False)
                    If savedNumber <= 0 Then Return False
                    Me.txtNumDoc.Text = CStr(savedNumber)
                    FindDocument(savedNumber)
                Else
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Procesamiento de parametros provenientes de procedimientos obligatorios
    ''' </summary>
    ''' <returns>Cadena con los parámetros procesados</returns>
    ''' <remarks></remarks>
    Private Function parseParametros(cLine As String, num_doc As Integer) As String
        Dim cLst() As String, cElem As String, cPar As String
        Dim cAdd As String
        Dim i As Integer

        Try
            ' Tokens are split on single spaces only, so a tab or a quoted phrase in the
            ' configured line is not kept together. Empty tokens from double spaces are skipped in
            ' the Else branch.
            cLst = cLine.Split(" ")
            cAdd = ""
            If cLst.Length > 0 Then
                For i = 0 To cLst.Length - 1
                    cElem = cLst(i).Trim.ToUpper
                    ' Token names are matched after trimming and upper-casing. &CVE_BLOQ and
                    ' &NUM_BLOQ both give the book Id. Example: "&usr &NUM_DOC X" with num_doc 15
                    ' and a login without spaces gives "login 15 X ", always with a trailing
                    ' space.
                    Select Case cElem
                        Case "&USR" 'Usuario
                            cAdd = cAdd & QuoteArgument(gUsuario.Login) & " "
                        Case "&PASS" 'Password 
                            cAdd = cAdd & QuoteArgument(gUsuario.Password) & " "
                        Case "&CVE_BLOQ"
                            cAdd = cAdd & m_objBook.Id & " "
                        Case "&NUM_BLOQ"
                            cAdd = cAdd & m_objBook.Id & " "
                        Case "&NUM_DOC"
                            cAdd = cAdd & num_doc & " "
                        Case Else 'Otros
                            cPar = cLst(i).Trim

                            If Not String.IsNullOrEmpty(cPar) Then
                                ' Every '&' is removed, not only the leading one. If the rest
                                ' names a header column, the quoted value from the first header
                                ' row is used, so dtEnc must hold a row here. Otherwise the token
                                ' is passed on literally and unquoted.
                                cPar = cPar.Replace("&", "")
                                If Not String.IsNullOrEmpty(cPar) AndAlso m_BookDoc.dtEnc.Columns.Contains(cPar) Then
                                    cAdd = cAdd & QuoteArgument(m_BookDoc.dtEnc.Rows(0)(cPar).ToString.Trim) & " "
                                Else
                                    cAdd = cAdd & cPar & " "
                                End If
                            End If
                    End Select
                Next

                Return cAdd

            End If

            Return ""

        Catch eP As Exception
            MessageBox.Show("parseParametros: " & eP.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Entrecomilla un valor para que el proceso lo reciba como un solo argumento.
    ''' </summary>
    Private Shared Function QuoteArgument(value As String) As String
        ' A null or empty value becomes a pair of quotes, so it keeps its own place among the
        ' arguments. One with no space, tab, line break or quote is returned unchanged. Only the
        ' other values are wrapped so the started process receives them as one argument each.
        If String.IsNullOrEmpty(value) Then
            Return New String(ControlChars.Quote, 2)
        End If
        If value.IndexOfAny(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, ControlChars.Quote}) < 0 Then
            Return value
        End If
        Dim sb As New System.Text.StringBuilder()
        sb.Append(ControlChars.Quote)
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = ControlChars.Quote Then
                ' Backslashes only need escaping when a quote follows them, so each run is held
                ' back until the next character: before a quote it becomes 2n+1 backslashes,
                ' otherwise it is copied as is. Example: a\"b becomes "a\\\"b" and say "hi"
                ' becomes "say \"hi\"".
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' A trailing run is doubled because the closing quote follows it. Example: my dir\ becomes
        ' "my dir\\", so the backslash is not read as escaping the quote.
        sb.Append("\"c, backslashes * 2)
        sb.Append(ControlChars.Quote)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Tiene como finalidad regresar el estatus de si hay cambios.
    ''' Realizando un refrescado de datos. 
    ''' </summary>
    ''' <returns>Regresa el estatus de la función. Si hay cambios regresa verdadero, de lo contrario falso.</returns>
    ''' <remarks></remarks>
    Private Function VerifyChanges() As Boolean
        Try
            If Not Me.m_BookDoc Is Nothing AndAlso Not objDocumentUI Is Nothing Then
                ' Without a document or UI object, it reports no changes. After an error, the
                ' function ends without Return and so gives False.
                Return objDocumentUI.VerifyChanges(m_BookDoc.dtEnc)
            Else
                Return False
            End If
        Catch eV As Exception
            MessageBox.Show("Error en la función CLS_TAB_EST.verifyChanges(" & eV.TargetSite.Name & "): " & eV.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Function formIsValid() As Boolean
        ' This returns True when there is no UI object. The before-save hook only runs after
        ' DataIsValid has passed.
        formIsValid = True

        Try
            If Not objDocumentUI Is Nothing Then
                With objDocumentUI
                    ' Se realizarán solo validaciones a nivel ENCABEZADO
                    ' Se realizará la validación con MessageBox para indicar cual o cuales controles no contienen un valor
                    ' sólo los considerados importantes
                    Me.SetProgramMessage("Validando los datos capturados...")
                    If Not .DataIsValid Then
                        Return False
                    End If
                    PerformStep()
                    Me.SetProgramMessage("Se dispara la función especial de xbook antes de guardar los elementos...")

                    ' Si existe alguna función de validación especial antes de guardar los datos
                    If Not Me.FireBeforeSavingDocument() Then Return False

                End With
            End If
        Catch eI As Exception
            MessageBox.Show("Error en la función formIsValid: " & eI.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function


    Public Function SaveDocument(InteractiveMode As Boolean) As Integer
        Dim DocumentNumber As Integer, HDRId As Integer
        Dim errProcedure As Exception = Nothing

        Try
            ' Val gives 0 when the number box is empty, which is the case for a new document.
            Me.BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.eBook_Accion, String.Format("eBookCaptura: Book [{0}] Intenta el guardar el documento [{1}].", m_objBook.Name, Val(Me.txtNumDoc.Text)))
            ' Finalizando la entrada de los controles
            ' Quitar el foco del control del numero de documento
            Me.txtNumDoc.Focus()
            Me.SetProgramMessage("Guardando links...")
            ' Links are saved before the header is bound and written.
            Me.objDocumentUI.SaveLinks()

            If InteractiveMode Then PerformStep()

            SetProgramMessage("Escribiendo valores de controles...")

            ' Si hay datos en el encabezado
            If Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                ' Actualiza los valores
                objDocumentUI.bindingHeader(m_BookDoc.dtEnc.Rows(0))
                PerformStep()

                Me.objDocumentUI.BindingCRMDocument(Me.objCRM)
                PerformStep()
                SetProgramMessage("Guardando encabezado y detalle...")
                Try
                    Dim result As Integer = m_BookDoc.Save()
                Catch eA As DBConcurrencyException
                    If MessageBox.Show("Otro usuario ha hecho modificaciones a este documento antes que usted. ¿Desea ver las modificaciones realizadas?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.txtNumDoc.Focus()
                        Me.bEnableEvents = True
                        Me.ProcessTabKey(True)
                        Me.bEnableEvents = False
                        MessageBox.Show("Aviso: Los datos se han refrescado", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    Else
                        Return -1
                    End If
                Catch eX As Exception
                    MessageBox.Show(String.Format("Ocurrió el siguiente error al tratar de grabar el documento: {0}{1}", vbCrLf, eX.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                End Try

                ' From here on, the function returns the document number even if a later step
                ' fails and the outer handler catches the error.
                If Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NUM_DOC")) Then
                    DocumentNumber = m_BookDoc.dtEnc.Rows(0).Item("NUM_DOC")
                    SavedDocumentNumber = DocumentNumber
                    ' Regresando el número de documento
                    SaveDocument = DocumentNumber
                End If

                HDRId = m_BookDoc.HDRId()
                If InteractiveMode Then PerformStep()

                ' The notes, attachments, mandatory process and after-save event all need both the
                ' document number and the header id. If either is missing, only the header has
                ' been saved.
                If DocumentNumber > 0 AndAlso HDRId > 0 Then
                    ' Edición de CRM Completa
                    Me.SetProgramMessage("Guardando cambios en book maestro (CRM)...")
                    Try
                        ' Errors saving the CRM master document are reported, and the remaining
                        ' steps still run.
                        If Me.objCRM.CurrentBookisCRMList AndAlso Not Me.objCRM.MasterDocument Is Nothing AndAlso Not Me.objCRM.MasterDocument.dtEnc Is Nothing Then
                            Dim errMasterDocument As Exception = Nothing
                            Me.objCRM.MasterDocument.Save()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("Ocurrió el siguiente error al tratar de grabar el book maestro (CRM): {0}{1}", vbCrLf, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try


                    ' Nota asignada al documento, aquí ya podemos obtener el documento
                    SetProgramMessage("Guardando nota del documento...")
                    ' The note is only saved if the notes dialog was closed with OK. Its document
                    ' number is set here because a new document has no number until it is saved.
                    If Not Me.frmNotes Is Nothing AndAlso Me.frmNotes.DialogResult = Windows.Forms.DialogResult.OK Then
                        frmNotes.Num_Doc = DocumentNumber
                        frmNotes.SaveNote()
                    End If

                    ' Guardado de Notas de Campos
                    ' Contiene las notas que se han introducido
                    If InteractiveMode Then PerformStep()
                    SetProgramMessage("Guardando notas relacionadas a los campos...")
                    objDocumentUI.SaveFieldNotes(DocumentNumber)

                    If InteractiveMode Then PerformStep()
                    ' Guardado de archivos de campos
                    SetProgramMessage("Guardando archivos relacionados a los campos...")
                    If Not String.IsNullOrEmpty(ConnectionString) Then
                        objDocumentUI.AttachFileFields(m_objBook.Id, HDRId, ConnectionString)
                    Else
                        objDocumentUI.AttachFileFields(m_objBook.Id, HDRId)
                    End If
                    If InteractiveMode Then PerformStep()
                    SetProgramMessage("Ejecutando procedimiento obligatorio...")

                    ' Procesamiento de procedimiento obligatorio después de guardar.
                    If Not m_objBook Is Nothing AndAlso Me.m_objBook.MandatoryProcess.Trim() <> "" Then
                        If IO.File.Exists(m_objBook.MandatoryProcess.Trim()) Then
                            Me.BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.eBook_Operacion, String.Format("eBookCaptura: Book [{0}] Ejecutando procedimiento obligatorio [{1}].", m_objBook.Name, m_objBook.MandatoryProcess))
                            Dim ProcessInfo As ProcessStartInfo = New ProcessStartInfo(m_objBook.MandatoryProcess, Me.parseParametros(m_objBook.MandatoryParameters.Trim(), DocumentNumber))
                            ' The working directory is the path up to and including the last
                            ' backslash. Example: C:\proc\run.exe gives C:\proc\. With no
                            ' backslash, InStrRev returns 0 and the directory is empty.
                            ProcessInfo.WorkingDirectory = m_objBook.MandatoryProcess.Substring(0, InStrRev(m_objBook.MandatoryProcess, "\"))

                            Using eBook_Process As New System.Diagnostics.Process()
                            eBook_Process.StartInfo = ProcessInfo
                            eBook_Process.Start()
                            ' This waits on the UI thread until the process ends, so the
                            ' after-save event and the clearing of the form only happen after it
                            ' exits.
                            eBook_Process.WaitForExit()
                            End Using
                        Else
                            MessageBox.Show(String.Format("No fue posible ejecutar el proceso obligatorio ya que no encuentro el archivo {0}", m_objBook.MandatoryProcess.Trim()))
                        End If
                    End If
                    If InteractiveMode Then PerformStep()

                    SetProgramMessage("Se dispara el evento de después de guardar...")
                    Me.FireAfterDocumentIsSaved()
                    Me.ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum


                    ' Only interactive saves clear the form. A non-interactive save leaves the
                    ' document loaded for the caller.
                    If InteractiveMode Then
                        SetProgramMessage("Documento grabado correctamente.")
                        MessageBox.Show(String.Format("Documento ({0}) grabado correctamente.", DocumentNumber), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ClearForm()
                        Me.txtNumDoc.Text = ""
                        Me.txtNumDoc.Enabled = True
                        Me.txtNumDoc.Focus()
                    End If
                Else
                    MessageBox.Show("No fue posible obtener el numero de documento", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Existe un problema al intentar guardar los datos de su captura. Su captura no podrá guardarse.")
            End If

        Catch eX As Exception
            MessageBox.Show(String.Format("EC110013.SaveDocument: {0}", eX.Message))
        End Try
    End Function


#End Region

End Class
End Namespace
