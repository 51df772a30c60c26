' Validates the account and department codes typed into a book's detail editor, and the account,
' department and year typed into a budget capture, before the entry is accepted. Each function
' returns True to let the capture go on and False to block it, after telling the user why in a
' message box. Values are read from the late-bound Book object's document UI, rules are read from
' SQL tables, and a rejected department clears the caller's editor text. If an exception is
' caught, the function shows the message and falls off its end, so it returns the Boolean default
' False.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public Class xBook
#Region "Methods"
    'sistema de informacion
    Private Shared Function SINF_Valida_CuentaDepto(Book As Object, sender As Object) As Boolean
        ' Book and sender are typed As Object, so every member access below is late-bound and
        ' resolved at run time; a missing member raises an exception that lands in the Catch.
        Try

            Dim vCveCtaContable As String = ""
            If Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing Then
                vCveCtaContable = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveCtaContable").ToString.Trim
            End If
            Dim vCveDepto As String = ""
            If Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing Then
                vCveDepto = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveDepartamento").ToString.Trim
            End If


            'valida si la cta y depto no son nothing/empty
            If Not String.IsNullOrEmpty(vCveCtaContable) And Not String.IsNullOrEmpty(vCveDepto) Then

            Else
                Return True
            End If


            Dim vCommandText As String = ""
            Dim vTbl As DataTable = Nothing

            'ver el tipoCta que se selecciono
            'validar que si el tipoCta es 1,2,3 solo puede caprturar con depto=50
            'validar que si el tipoCta es 4,5,6 NO puede capturar con depto=50
            vCommandText = "SELECT * FROM eCuentaContable"
            vCommandText &= " WHERE (CveCtaContable = '" & vCveCtaContable.Replace("'", "''") & "')"
            vCommandText &= " And num_Doc > 0"
            ' Only rows with a positive num_Doc are taken as real account records. The single
            ' quotes in the account code were doubled so that the code stays inside the SQL string
            ' literal.
            vTbl = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(vCommandText, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not vTbl Is Nothing Then
                If vTbl.Rows.Count > 0 Then
                    Dim vTipoCtaTmp As String = ""
                    ' Only the first matching row's TipoCuenta is used. Types 1 to 3 are balance
                    ' accounts and types 4 to 6 are result accounts; any other type passes this
                    ' step.
                    vTipoCtaTmp = vTbl.Rows(0)("TipoCuenta").ToString.Trim
                    ' For example, type "2" with department "30" is rejected, and type "2" with
                    ' department "50" goes on to the relation check.
                    If (vTipoCtaTmp = "1" Or vTipoCtaTmp = "2" Or vTipoCtaTmp = "3") And vCveDepto <> "50" Then
                        MessageBox.Show("Cuentas de Balance solo pueden cargar en Departamento [50]." & vbCrLf & "Favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                    If (vTipoCtaTmp = "4" Or vTipoCtaTmp = "5" Or vTipoCtaTmp = "6") And vCveDepto = "50" Then
                        ' Before rejecting a result account that was given department 50, the
                        ' department header field is cleared so the wrong value is not kept. For
                        ' example, type "5" with department "50" ends up with an empty department
                        ' and returns False.
                        Book.HeaderDetail_Editor.objDocumentUI_Det.WriteinHeaderField("CveDepartamento", "")

                        MessageBox.Show("Cuentas de Resultados no pueden cargar en Departamento [50]." & vbCrLf & "Favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If


            '==========================================================
            'valida que tenga una relacion Cuenta-Depto
            '==========================================================


            vCommandText = ""
            vTbl = Nothing

            ' Second step: find the account's relation document. If the account has none, the
            ' check ends at the final Return True.
            vCommandText = "SELECT * FROM eRelCuentaDepto"
            vCommandText &= " WHERE (CveCtaContable = '" & vCveCtaContable.Replace("'", "''") & "')"
            vCommandText &= " And num_Doc > 0"
            vTbl = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(vCommandText, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not vTbl Is Nothing Then
                If vTbl.Rows.Count > 0 Then

                    Dim vBookIdTmp As Integer = 0
                    ' The Num_Doc text is converted implicitly to Integer, so "17" becomes 17 and
                    ' a non-numeric value throws into the Catch.
                    vBookIdTmp = vTbl.Rows(0)("Num_Doc").ToString.Trim

                    Dim vTbl_det As DataTable = Nothing

                    vCommandText = "SELECT * FROM eRelCuentaDepto_Det"
                    vCommandText &= " WHERE (Num_Doc = " & vBookIdTmp & ")"
                    vCommandText &= " And num_Doc > 0"
                    vTbl_det = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(vCommandText, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    If Not vTbl_det Is Nothing Then
                        'si No hay detalle, No puede cargar ninguna Cuenta
                        If vTbl_det.Rows.Count = 0 Then
                            ' When the relation document has no detail rows, the code accepts the
                            ' combination and returns True.
                            Return True
                        End If
                        ' The filter expression is built without quotes around the code, for
                        ' example "CveDepartamento=12", and is matched against the detail rows
                        ' already loaded.
                        Dim fil As DataRow() = vTbl_det.Select("CveDepartamento=" & vCveDepto)
                        If Not fil Is Nothing Then
                            If fil.Length > 0 Then

                            Else
                                'NO EXISTE ESTA CUENTA-DEPTO
                                MessageBox.Show("Cuenta no puede cargar en este Departamento, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Clearing the sender's editor text drops the rejected department
                                ' so the user has to enter it again.
                                sender.Editor.Text = ""
                                Return False '--> deveoler la captura del NOTA/GASTO
                            End If
                        End If
                    End If
                End If
            End If


            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("xBook: " & "SINF_Valida_CuentaDepto: " & ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Same relation check as SINF_Valida_CuentaDepto, without the account-type rule. The table
    ''' names come from the book that the book's accounting system names, not from fixed tables.
    ''' </summary>
    Private Shared Function SistContablesValidaCuentaDepto(Book As Object, sender As Object) As Boolean
        Try

            Dim vId_SISCON As Integer = Book.AccountingSystemId
            ' An AccountingSystemId of 0 means the book has no accounting system, so there is
            ' nothing to enforce.
            If vId_SISCON = 0 Then
                Return True
            End If

            'Leer el sistema contable
            Dim odalSIS As New BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
            Dim oSIS As EntityObjects.InternalBooks.CLS_AccountingSystemInfo = odalSIS.GetEntityObjects(vId_SISCON)
            If oSIS Is Nothing OrElse oSIS.Id = 0 Then
                Return True
            End If

            'valida que ta configurado el book con la relacion Cta-Depto
            Dim vBookRelacionCuentaDepto_ID As Integer = oSIS.BookRelacionCuentaDepto
            ' If the accounting system names no relation book, the check is skipped.
            If vBookRelacionCuentaDepto_ID <= 0 Then
                Return True
            End If

            Dim vCveCtaContable As String = ""
            If Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing Then
                vCveCtaContable = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveCtaContable").ToString.Trim
            End If
            Dim vCveDepto As String = ""
            If Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing Then
                vCveDepto = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveDepartamento").ToString.Trim
            End If


            'valida si la cta y depto no son nothing/empty
            If Not String.IsNullOrEmpty(vCveCtaContable) And Not String.IsNullOrEmpty(vCveDepto) Then

            Else
                Return True
            End If

            'cargar el book de la relacion de cuenta/depto
            Dim odalBook As New BusinessLayer.CLS_Book
            Dim oBookRelCuetaDepto As EntityObjects.CLS_BookInfo = odalBook.GetBook(oSIS.BookRelacionCuentaDepto)
            ' This Throw is caught below, so the user sees the message and the function returns
            ' False, which blocks the capture.
            If oBookRelCuetaDepto Is Nothing OrElse String.IsNullOrEmpty(oBookRelCuetaDepto.HeaderTableName) Then
                Throw New Exception("No encontré el book con la relacion Cuenta-Depto")
            End If


            Dim vCommandText As String = ""
            Dim vTbl As DataTable = Nothing

            '==========================================================
            'valida que tenga una relacion Cuenta-Depto
            '==========================================================


            vCommandText = ""
            vTbl = Nothing

            ' The header table name is concatenated from the book metadata, and the account code
            ' is quote-escaped as in the first function.
            vCommandText = "SELECT * FROM " & oBookRelCuetaDepto.HeaderTableName
            vCommandText &= " WHERE (CveCtaContable = '" & vCveCtaContable.Replace("'", "''") & "')"
            vCommandText &= " And num_Doc > 0"
            vTbl = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(vCommandText, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not vTbl Is Nothing Then
                If vTbl.Rows.Count > 0 Then

                    Dim vBookIdTmp As Integer = 0
                    vBookIdTmp = vTbl.Rows(0)("Num_Doc").ToString.Trim

                    Dim vTbl_det As DataTable = Nothing

                    ' The detail rows are read from the relation book's own DetailTableName, keyed
                    ' by the header's Num_Doc.
                    vCommandText = "SELECT * FROM " & oBookRelCuetaDepto.DetailTableName
                    vCommandText &= " WHERE (Num_Doc = " & vBookIdTmp & ")"
                    vCommandText &= " And num_Doc > 0"
                    vTbl_det = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(vCommandText, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    If Not vTbl_det Is Nothing Then
                        'si No hay detalle, No puede cargar ninguna Cuenta
                        If vTbl_det.Rows.Count = 0 Then
                            Return True
                        End If
                        ' Same unquoted filter as in the first function. A match lets the capture
                        ' through, and no match clears the sender's editor and returns False.
                        Dim fil As DataRow() = vTbl_det.Select("CveDepartamento=" & vCveDepto)
                        If Not fil Is Nothing Then
                            If fil.Length > 0 Then

                            Else
                                'NO EXISTE ESTA CUENTA-DEPTO
                                MessageBox.Show("Cuenta no puede cargar en este Departamento, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                sender.Editor.Text = ""
                                Return False '--> deveoler la captura del NOTA/GASTO
                            End If
                        End If
                    End If
                End If
            End If


            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("xBook: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Blocks a second budget document for the same account, department and fiscal year. It reads
    ''' from the book's main document UI, not from the detail editor.
    ''' </summary>
    Private Shared Function SINF_Valida_PresupuestoCaptura(Book As Object, sender As Object) As Boolean
        Try

            Dim vCveCtaContable As String = ""
            If Not Book.objDocumentUI Is Nothing Then
                vCveCtaContable = Book.objDocumentUI.GetFieldValue("cveCtaContable").ToString.Trim
            End If
            Dim vCveDepto As String = ""
            If Not Book.objDocumentUI Is Nothing Then
                vCveDepto = Book.objDocumentUI.GetFieldValue("cveDepartamento").ToString.Trim
            End If
            Dim vCveAnioEjer As String = ""
            If Not Book.objDocumentUI Is Nothing Then
                vCveAnioEjer = Book.objDocumentUI.GetFieldValue("cveAnioEjer").ToString.Trim
            End If
            Dim vNumDoc_caturar As String = ""
            ' The document number being edited comes from the number textbox, and it stays empty
            ' for a new capture.
            If Book.txtnumdoc.text.trim <> String.Empty Then
                vNumDoc_caturar = Book.txtnumdoc.text.trim
            End If


            ' All three keys are needed to look up a budget; if any is blank, the capture is
            ' allowed.
            If Not String.IsNullOrEmpty(vCveCtaContable) And Not String.IsNullOrEmpty(vCveDepto) And Not String.IsNullOrEmpty(vCveAnioEjer) Then

            Else
                Return True
            End If

            Dim vCommandText As String = ""
            Dim vTbl As DataTable = Nothing

            'ver si esta cuenta/depto/anio ya tiene captura de PRESUPUESTO
            Dim query As String = "SELECT * FROM ePresupuesto"
            query &= " WHERE (CveCtaContable='" & vCveCtaContable.Replace("'", "''") & "' AND CveDepartamento='" & vCveDepto.Replace("'", "''") & "' AND cveAnioEjer='" & vCveAnioEjer.Replace("'", "''") & "')"
            query &= " AND Num_Doc > 0"


            vTbl = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not vTbl Is Nothing Then
                If vTbl.Rows.Count = 0 Then
                    Return True
                End If
                ' Only the first existing budget row is compared.
                Dim vNumDoc_capturado As String = vTbl.Rows(0)("num_Doc").ToString.Trim
                ' Editing the document that already holds the budget is allowed. For example,
                ' editing document 12 when the existing row has num_Doc 12 passes, while a new
                ' capture with an empty number, or document 15, against that row is rejected and
                ' shows the existing number.
                If vNumDoc_caturar = vNumDoc_capturado Then
                Else
                    MessageBox.Show("Ya existe Capturado Prespuesto para esa Cuenta, Depto en ese Anio; documento: (" & vNumDoc_capturado & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("xBook: " & "SINF_Valida_PresupuestoCaptura: {0}", ex.Message))
        End Try
    End Function
#End Region
End Class
