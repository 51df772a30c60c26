' Helper routines for the forms: two overloads export a DataGridView into a new Excel workbook
' through late-bound COM automation, Save2ExcelFile copies grid data into a DataTable and hands it
' to CLS_Excel.Save2ExcelFile, and the rest open modal dialogs or send one email per address. Both
' export overloads write an uppercased header row first, then one worksheet row per grid row.
' Visible columns are packed to the left in both rows. The first overload advances a
' ToolStripProgressBar, while the second writes progress into the caller's integers.
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Popup
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Namespace Common
Public Module ModFunctions

  <Obsolete("This method is deprecated, use excel shared functions in Common.CLS_Excel Class, this function will be deleted in future versions.")> _
  Public Sub LoadDataGridViewInExcel(ByVal GridView As Windows.Forms.DataGridView, ByVal Progress As Windows.Forms.ToolStripProgressBar)

    ' lngRenglon is the 1-based worksheet row being written, and lngcolum is the column counter.
    Dim lngRenglon As Integer, lngcolum As Integer

    Dim objApp As Object = Nothing, objbuk As Object

    Try

      ' Plain And evaluates all three tests. The export needs a bound data source plus at least
      ' one column and one row; otherwise the Else branch throws.
      If (GridView.DataSource IsNot Nothing) And (GridView.ColumnCount > 0) And GridView.RowCount > 0 Then

        lngRenglon = 1

        lngcolum = 0

        ' Se inicializa una barra de progreso

        Progress.Value = 0

        ' One progress step is taken per exported grid row.
        Progress.Maximum = GridView.RowCount

        ' es llamada a la funcion que crea el objeto Excel

        Try
          ' Late binding by ProgID needs Excel registered on the machine, and any failure is
          ' replaced by a Spanish message.
          objApp = CreateObject("Excel.Application")
        Catch ex As Exception
          Throw New Exception("No es posible cargar Excel, es posible que Excel no esté instalado en esta máquina.")
        End Try

        ' objbuk refers to the same Application object, not to a workbook, so every following call
        ' is resolved late at run time.
        objbuk = objApp

        ' This is set before Workbooks.Add so the new workbook starts with a single sheet.
        objbuk.SheetsInNewWorkbook = 1

        objbuk.Workbooks.Add()

        objbuk.Worksheets(1).Select()

        ' Only visible columns get a header, packed leftwards: if grid columns A and C are visible
        ' and B is hidden, the headers land in Excel columns 1 and 2.
        For Each Row As DataGridViewColumn In GridView.Columns
          If Row.Visible Then
            objbuk.Cells(lngRenglon, lngcolum + 1).Value = Row.HeaderText.Trim.ToUpper
            lngcolum += 1
          End If
        Next

        ' Data starts on worksheet row 2, under the header row.
        lngRenglon += 1

        For Each Item As DataGridViewRow In GridView.Rows

          lngcolum = 1
          For Each Col As DataGridViewColumn In GridView.Columns

            If Col.Visible Then
              Try
                ' An error reading or writing one cell leaves that Excel cell empty. The column
                ' counter still advances afterwards, so the rest of the row stays aligned with its
                ' header.
                objbuk.Cells(lngRenglon, lngcolum).Value = Item.Cells(Col.Index).Value
              Catch ex As Exception
              End Try

              lngcolum += 1
            End If

          Next

          lngRenglon += 1

          If Progress.Maximum >= Progress.Value Then
            Progress.Value += 1
          End If

          ' DoEvents lets the progress bar repaint and the window respond during the row loop.
          Application.DoEvents()
        Next

        ' Excel is shown only after all rows are filled. ReleaseComObject drops this process's
        ' reference while the visible Excel instance stays open for the user.
        objApp.Visible = True
        objbuk = Nothing
        Try
          ' se libera en el sistema el objeto Excel.
          Runtime.InteropServices.Marshal.ReleaseComObject(objApp)
        Catch ex As Exception

        End Try

      Else
        ' Si no recibe los parametros correctos muestra el mensaje
        Throw New Exception("No hay datos para ser desplegados en Excel.")
      End If

    Catch ex As Exception
      ' The full exception is logged to the console, then rethrown to the caller.
      Console.WriteLine("LoadDataGridViewInExcel: " & ex.ToString)
      Throw ex
    End Try

  End Sub

  <Obsolete("This method is deprecated, use excel shared functions in Common.CLS_Excel Class, this function will be deleted in future versions.")> _
  Public Sub LoadDataGridViewInExcel(ByVal GridView As Windows.Forms.DataGridView, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer)

    Dim lngRenglon As Integer, lngcolum As Integer

    Dim objApp As Object = Nothing, objbuk As Object

    Try

      If (GridView.DataSource IsNot Nothing) And (GridView.ColumnCount > 0) And GridView.RowCount > 0 Then

        lngRenglon = 1

        lngcolum = 0

        ' The caller's variables are written through ByRef: they are reset here, then stepped once
        ' per row.
        ProgressValue = 0

        ProgressMaximum = GridView.RowCount

        ' es llamada a la funcion que crea el objeto Excel

        Try
          objApp = CreateObject("Excel.Application")
        Catch ex As Exception
          Throw New Exception("No es posible cargar Excel, es posible que Excel no esté instalado en esta máquina.")
        End Try

        objbuk = objApp

        objbuk.SheetsInNewWorkbook = 1

        objbuk.Workbooks.Add()

        objbuk.Worksheets(1).Select()

        For Each Row As DataGridViewColumn In GridView.Columns
          If Row.Visible Then
            objbuk.Cells(lngRenglon, lngcolum + 1).Value = Row.HeaderText.Trim.ToUpper

            lngcolum += 1
          End If
        Next

        lngRenglon += 1

        For Each Item As DataGridViewRow In GridView.Rows

          ' The Excel column advances only on visible grid columns, so data lines up under the
          ' packed headers.
          Dim lngExcelCol As Integer = 0
          ' This loop walks grid columns by index, while lngExcelCol counts only the visible ones.
          For lngcolum = 0 To GridView.ColumnCount - 1

            If GridView.Columns(lngcolum).Visible Then

              lngExcelCol += 1
              Try
                objbuk.Cells(lngRenglon, lngExcelCol).Value = Item.Cells(lngcolum).Value
              Catch ex As Exception
                ' Continue For moves on to the next grid column after a failed cell. lngExcelCol
                ' was already incremented, so alignment is kept.
                Continue For
              End Try

            End If
          Next

          lngRenglon += 1

          If ProgressMaximum >= ProgressValue Then
            ProgressValue += 1
          End If
          Application.DoEvents()
        Next

        objApp.Visible = True
        objbuk = Nothing

        Try

          ' se libera en el sistema el objeto Excel.
          Runtime.InteropServices.Marshal.ReleaseComObject(objApp)

        Catch ex As Exception

        End Try

      Else
        ' Si no recibe los parametros correctos muestra el mensaje
        Throw New Exception("No hay datos para ser desplegados en Excel.")
      End If

    Catch ex As Exception
      Console.WriteLine("LoadDataGridViewInExcel: " & ex.ToString)
      Throw ex
    End Try

  End Sub

  <Obsolete("This method is deprecated, use excel shared functions in Common.CLS_Excel Class, this function will be deleted in future versions.")> _
  Public Function Save2ExcelFile(ByVal dgvData As Windows.Forms.DataGridView, ByVal Path As String, ByVal Filename As String) As Integer
    Try
      ' Needs a grid plus a non-blank path and file name; otherwise the call throws.
      If (dgvData IsNot Nothing) AndAlso Path IsNot Nothing AndAlso Path.Trim <> "" AndAlso Filename IsNot Nothing AndAlso Filename.Trim <> "" Then

        Dim _
            dtFILL As DataTable = New DataTable,
            drFILL As DataRow

        ' GetType.Equals requires the data source to be exactly DataTable, so a derived table type
        ' takes the Else branch.
        If dgvData.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(dgvData.DataSource.GetType) Then

          For Each dcCOL As DataGridViewColumn In dgvData.Columns

            ' A column whose DataPropertyName exists in the source table keeps the source data
            ' type; any other grid column is added untyped. This branch does not check column
            ' visibility.
            If dcCOL.DataPropertyName IsNot Nothing AndAlso dcCOL.DataPropertyName.Trim <> "" AndAlso CType(dgvData.DataSource, DataTable).Columns.Contains(dcCOL.DataPropertyName) Then
              dtFILL.Columns.Add(dcCOL.DataPropertyName, CType(dgvData.DataSource, DataTable).Columns(dcCOL.DataPropertyName).DataType)
            Else
              dtFILL.Columns.Add(dcCOL.DataPropertyName)
            End If
          Next

          For Each drROW As DataRow In CType(dgvData.DataSource, DataTable).Rows
            ' ImportRow copies values by matching column names, so source columns without a grid
            ' column are dropped.
            dtFILL.ImportRow(drROW)
          Next

        Else

          ' This branch keeps only visible columns that have a DataPropertyName.
          For Each dcCOL As DataGridViewColumn In dgvData.Columns
            If dcCOL.DataPropertyName IsNot Nothing AndAlso dcCOL.DataPropertyName.Trim <> "" AndAlso dcCOL.Visible Then
              dtFILL.Columns.Add(dcCOL.DataPropertyName)
            End If
          Next

          For Each drROW As DataGridViewRow In dgvData.Rows
            drFILL = dtFILL.NewRow()

            For Each dcCOL As DataColumn In dtFILL.Columns
              Try
                ' Cells is indexed by grid column name, while dtFILL columns are named after
                ' DataPropertyName. Where the two differ, the lookup throws and that field stays
                ' empty.
                drFILL(dcCOL.ColumnName) = drROW.Cells(dcCOL.ColumnName).Value
              Catch ex As Exception
              End Try
            Next

            dtFILL.Rows.Add(drFILL)
          Next
        End If

        If dtFILL IsNot Nothing Then
          Call CLS_Excel.Save2ExcelFile(dtFILL, Path, Filename)
        End If
      Else
        Throw New Exception("Save2ExcelFile: No recibí los parámetros completos.")
      End If
    Catch ex As Exception
      Console.WriteLine($"ModFunctions.Save2ExcelFile: {ex.Message}")
      Throw ex
    End Try
  End Function

  Public Sub ShowLog(ByVal LogName As String, ByVal LogText As String)

    Try

      ' Using disposes the dialog once ShowDialog returns. Errors are shown in a message box
      ' rather than rethrown.
      Using FrmLOG As frm_ProcessLog = New frm_ProcessLog

        With FrmLOG
          .FormTitle = LogName
          .LogText = LogText
          .ShowDialog()
        End With

      End Using

    Catch ex As Exception
      MessageBox.Show("ModFunctions.LogName: " & ex.Message)
    End Try

  End Sub

  Public Sub SendMasiveEmail(ByVal EmailTemplate As CLS_EmailTemplateInfo, ByVal TargetList As List(Of String))
    Try

      ' The client configuration is read once, and its SMTP settings serve every message in the
      ' batch.
      Dim Config = New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration, Configuracion = Config.GetConfig


      If String.IsNullOrEmpty(Configuracion.SmtpServer) = False Then

        If EmailTemplate IsNot Nothing AndAlso TargetList IsNot Nothing Then

          With EmailTemplate
            ' The template needs a display name, a valid sender and a subject; the body is not
            ' checked.
            If .DisplayName IsNot Nothing AndAlso .DisplayName.Trim <> "" AndAlso
               .EmailSender IsNot Nothing AndAlso .EmailSender.Trim <> "" AndAlso CLS_Email.IsValidEmailAddress(.EmailSender) AndAlso
               .Subject IsNot Nothing AndAlso .Subject.Trim <> "" Then

              If TargetList.Count > 0 Then

                Using Progress As New frmProgress

                  Progress.MaximumProgressValue = TargetList.Count
                  ' Buttons stay disabled while sending so the progress form cannot be closed
                  ' mid-batch.
                  Progress.pnlButtons.Enabled = False
                  Progress.lblActionProgress.Text = "Detalle de acciones"
                  Progress.lblErrorLog.Text = "Problemas de envío"
                  Progress.Show()

                  For Each DestMail As String In TargetList
                    ' The trimmed address is what gets validated, but DestMail as given is used
                    ' for sending and logging.
                    If DestMail IsNot Nothing AndAlso DestMail.Trim <> "" AndAlso CLS_Email.IsValidEmailAddress(DestMail.Trim) Then

                      Try
                        Progress.ActualAction = $"Enviando correo a [{DestMail}]..."
                        ' Each recipient gets a separate message on fixed port 25.
                        Call CLS_Email.SendEmailMessage(Configuracion.SmtpServer, 25, Configuracion.SmtpLogin, Configuracion.SmtpPass, .EmailSender, .DisplayName, DestMail, .Subject, .Body)
                        Progress.AppendToActionLog($"Envío de correo a [{DestMail}] realizado correctamente.")
                        ' The bar steps only after a successful send, so with 10 addresses and 2
                        ' failures it ends at 8 of 10.
                        Progress.PerformProgressStep()
                      Catch ex As Exception
                        Progress.AppendToErrorLog($"Al intentar enviar correo a [{DestMail}]: {ex.Message}")
                      End Try

                    Else
                      Progress.AppendToErrorLog($"La dirección [{DestMail}] no es válida.")
                    End If
                  Next

                  Progress.ActualAction = "Envio de correo masivo finalizado correctamente."
                  Progress.pnlButtons.Enabled = True
                  ' The form is hidden first because ShowDialog cannot run on a form that is
                  ' already visible. Reopening it modally lets the user review both logs with the
                  ' buttons enabled.
                  Progress.Hide()
                  Progress.ShowDialog()

                End Using

              End If

            Else
              MessageBox.Show("La configuración de la plantilla de correo no es correcta.")
            End If
          End With

        Else
          MessageBox.Show("SendMasiveEmail: No recibí los parámetros correctamente.")
        End If

      Else
        MessageBox.Show("No ha configurado un servidor smtp en la opción F5 del welravia.")
      End If

    Catch ex As Exception
      MessageBox.Show($"ModFunctions.SendMasiveEmail: {ex.Message}")
    End Try
  End Sub

  Public Function ShowQuery(ByVal Datasource As Object, ByVal FormTitle As String) As DialogResult
    Try

      ' Result defaults to Cancel. If an exception is caught, the message is shown and the
      ' function ends without Return, so the caller gets DialogResult.None.
      Dim Result As DialogResult = Windows.Forms.DialogResult.Cancel

      Using Query As New frmBasicQuery
        With Query
          .DataSource = Datasource
          .FormTitle = FormTitle
          Result = .ShowDialog()
        End With
      End Using

      Return Result

    Catch ex As Exception
      MessageBox.Show($"ShowQuery: {ex.Message}")
    End Try
  End Function

End Module
End Namespace
