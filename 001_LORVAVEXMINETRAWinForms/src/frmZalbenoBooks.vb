' Converts a list of table names embedded as a resource into book definitions. Each book gets a
' header table, a generated detail table, a template and a numbering trigger. On first activation
' the form asks for confirmation, shows a progress panel and calls ConvierteBooksZalbeno. That
' method disables three fixed book ids, writes the resource to a temporary file and passes each
' line's first field to ConvierteBook. ConvierteBook registers a new book or updates an existing
' one, and either path can call conviertePlantilla to rebuild template fields from the live column
' schema and FieldNumDoc to fill and maintain NUM_DOC values. Each routine shows its own
' exceptions in a message box and returns, so one failing book does not stop the loop.
Imports LORVAVEX.MINETRA.CoreFoundation

Public Class frmZalbenoBooks
    ''' <summary>
    ''' Marks that the form has loaded but the conversion has not run yet; Load sets it and the
    ''' first Activated clears it.
    ''' </summary>
    Dim primera As Boolean = False

    ''' <summary>
    ''' Only arms the one-time conversion; the work itself waits for Activated, so the form is on
    ''' screen before the confirmation prompt appears.
    ''' </summary>
    Private Sub frmZalbenoBooks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try

            primera = True
        Catch ex As Exception
            MessageBox.Show("frmZalbenoBooks_Load: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Activated fires whenever the form regains focus, for example after a message box closes, so
    ''' the flag limits the conversion to the first activation.
    ''' </summary>
    Private Sub frmZalbenoBooks_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
            If primera Then
                primera = False

                Dim rta As DialogResult
                rta = MessageBox.Show("Se convertiran las Tablas de ZALBENO a Books de Minetra; este proceso puede tardar un par de minutos. ¿Desea continuar?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If rta = Windows.Forms.DialogResult.Yes Then


                    ' The progress bar starts at 50 and each book adds 10, so after n books it
                    ' reads 50 + 10n; 100 books leave it at 1050 of the 4000 maximum.
                    Panel1.Visible = True
                    ProgressBar1.Maximum = 4000
                    lblInfo1.Text = "Abriendo tablas de Zalbeno..."
                    ProgressBar1.Value = 50


                    ' Lets the panel, label and bar repaint before the long synchronous conversion
                    ' blocks the UI thread.
                    Application.DoEvents()


                    ConvierteBooksZalbeno()

                    MessageBox.Show("Proceso terminado con éxito.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else
                    MessageBox.Show("Proceso no llevado a cabo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The form closes whether the user accepted or declined, so it serves as a
                ' single-use runner.
                Me.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("frmZalbenoBooks_Activated: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Defines the processing order: the fixed-id books are renamed and disabled first, then every
    ''' listed name is converted in file order.
    ''' </summary>
    Private Sub ConvierteBooksZalbeno()
        Try

            revisaBooksDuplicados()
            ' The resource text is written to a file next to the executable and then read back
            ' line by line. The file is deleted only at the end, so an exception skips the close
            ' and the delete and leaves the file in place.
            Dim CadenaTexto As String = My.Resources.ZalbenoBooks
            Dim archivo As String = Application.StartupPath.ToString.Trim & "\ZalbenoBooks.txt"
            Dim FileStr As IO.FileStream = IO.File.Create(archivo)
            Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(CadenaTexto)
            FileStr.Write(info, 0, info.Length)
            FileStr.Close()

            Dim FileRead As New IO.StreamReader(archivo)

            ' The line count is an extra bound next to EndOfStream; the loop stops at whichever
            ' limit comes first.
            Dim TotCol As Integer = IO.File.ReadAllLines(archivo).Length
            Dim i As Integer = 1
            While i <= TotCol And Not FileRead.EndOfStream
                Dim CadUsuario As String = FileRead.ReadLine.ToString.Trim

                ' Only the text before the first semicolon is used as the book name. For
                ' "dbEMPLEADOS;X" the name is "dbEMPLEADOS" and the second part is read but not
                ' passed on.
                Dim ArrUser() As String = CadUsuario.Split(";"c)
                Dim Usuario As String = ArrUser(0).ToString.Trim
                Dim Puesto As String
                If ArrUser.Length = 2 Then
                    Puesto = ArrUser(1).ToString.Trim
                End If
                ' Passing the form's bar and label makes ConvierteBook advance progress.
                ' ConvierteBook catches its own errors, so the loop continues after a failing
                ' book.
                ConvierteBook(Usuario, ProgressBar1, lblInfo1)
                i += 1
            End While

            FileRead.Close()


            IO.File.Delete(archivo)

        Catch ex As Exception
            MessageBox.Show("ConvierteBooksZalbeno: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Creates or refreshes one book whose name equals the header table name. The new path creates
    ''' a template, a configuration row, extra header columns and a detail table. The existing path
    ''' re-tags the book and refreshes its template.
    ''' </summary>
    Private Sub ConvierteBook(ByVal bookName As String, Optional ByVal ProgressBar As ProgressBar = Nothing, Optional ByVal lblInfo As Label = Nothing)
        Try

            ' Progress is updated only when both controls are supplied, so the method can also run
            ' without UI.
            If ProgressBar IsNot Nothing AndAlso lblInfo IsNot Nothing Then
                With ProgressBar
                    .Value += 10
                End With

                lblInfo.Text = "Cargando información: " & bookName
                Application.DoEvents()
            End If
            Dim oBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
            Dim bookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            bookInfo = Nothing
            ' A lookup by name decides the branch: Nothing means the book is not registered yet.
            bookInfo = oBook.GetBook(bookName)

            If bookInfo Is Nothing Then 'creando nuevo libro

                Dim plantillaID As Integer = 0
                ' A template looked up by the book name with Id 0 does not exist yet. A template
                ' row is inserted and the returned key is used to reload the template, so
                ' plantillaID always refers to a stored template.
                Dim oPlan As New CoreFoundation.eBook.BusinessLayer.CLS_Template(bookName)
                If oPlan IsNot Nothing AndAlso oPlan.Id = 0 Then
                    Dim oPlantilla As New CoreFoundation.eBook.DataLayer.CLS_CONF_DOC
                    oPlantilla.Desc_Doc = bookName
                    oPlantilla.Estatus = "A"c
                    oPlantilla.Version = "1.0.0.0"
                    oPlantilla.Alto_Pnlenc = 256
                    oPlantilla.Tipo_Doc = CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType.Separated
                    plantillaID = oPlantilla.Insert()
                    oPlan = New CoreFoundation.eBook.BusinessLayer.CLS_Template(plantillaID)
                Else 'ya existe plantilla
                    plantillaID = oPlan.Id
                End If


                Dim BloqId As Integer = 0

                Dim oBloq As New CoreFoundation.eBook.DataLayer.CLS_Conf_Bloq

                bookInfo = New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                With bookInfo
                    .Description = bookName
                    .HeaderTableName = bookName
                    .Name = bookName
                    .TemplateId = plantillaID
                    .IsForModule = True
                    .ModuleName = "Zalbeno"
                End With
                ' Insert returns the new book key. That key becomes the book Id and also names the
                ' detail table, so BloqId 57 gives "dbDET57".
                BloqId = oBloq.Insert(bookInfo)
                bookInfo.Id = BloqId
                bookInfo.DetailTableName = String.Format("dbDET{0}", BloqId)

                ' Builds template fields from the header and detail table columns as they exist at
                ' this point, before any columns are added further down.
                conviertePlantilla(oPlan, bookInfo)


                Dim CampoNoMapeados As String
                ' Bookkeeping columns that every header table receives. The checks below add
                ' CVE_ENC in front, NUM_DOC in front and USUARIO at the end when needed.
                CampoNoMapeados = "CVE_BLOQ numeric(9), FHA_ALTA datetime DEFAULT (getdate())," &
                                        " FHA_CAMBIO datetime, ULTIMOUSR nvarchar(50), ACTUALIZADO bit," &
                                        " NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1) "
                Dim queryCVE_ENC As String

                queryCVE_ENC = CampoNoMapeados
                Dim sparam As New Hashtable
                sparam.Add("@table_name", bookName)
                ' sp_columns lists the existing header columns. If one is an identity column,
                ' CVE_ENC is added as plain numeric(9), because the table already has its
                ' identity. Otherwise CVE_ENC becomes the identity primary key. With no rows,
                ' CVE_ENC is not added at all.
                Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.GetTableFromStoredProcedure("[sys].[sp_columns]", sparam, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        Dim dcve_enc() As DataRow = dt.Select("TYPE_NAME='int identity' OR TYPE_NAME='numeric() identity' OR TYPE_NAME='decimal() identity'")
                        If dcve_enc IsNot Nothing AndAlso dcve_enc.Length > 0 Then
                            queryCVE_ENC = "CVE_ENC numeric(9), " & queryCVE_ENC
                        Else
                            queryCVE_ENC = "CVE_ENC numeric(9) IDENTITY PRIMARY KEY, " & queryCVE_ENC
                        End If
                    End If
                End If

                ' Adds USUARIO only when the header table lacks a column of that name; the name is
                ' compared with quotes doubled for the literal.
                Dim Str_Query As String = "SELECT column_name FROM INFORMATION_SCHEMA.columns WHERE table_name = '" & bookName.Replace("'", "''") & "' and column_name = 'Usuario'"
                Dim ObjResult As DataTable
                ObjResult = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                If ObjResult IsNot Nothing AndAlso ObjResult.Rows.Count > 0 Then

                Else
                    queryCVE_ENC &= ", USUARIO nvarchar(50)"
                End If


                ' NUM_DOC is added in front when missing. For a table with an identity column and
                ' Usuario but no num_doc, the definition becomes "NUM_DOC numeric(9),CVE_ENC
                ' numeric(9), CVE_BLOQ numeric(9), ...".
                Str_Query = "SELECT column_name FROM INFORMATION_SCHEMA.columns WHERE table_name = '" & bookName.Replace("'", "''") & "' and column_name = 'num_doc'"
                ObjResult = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                If ObjResult IsNot Nothing AndAlso ObjResult.Rows.Count > 0 Then

                Else
                    queryCVE_ENC = "NUM_DOC numeric(9)," & queryCVE_ENC
                End If

                Dim Result As Integer = 0
                Str_Query = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE table_name='" & bookName.Replace("'", "''") & "'"
                ObjResult = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                ' The columns are added only when the header table exists. Only then is numbering
                ' set up, because FieldNumDoc reads and updates NUM_DOC in that table.
                If ObjResult IsNot Nothing AndAlso ObjResult.Rows.Count > 0 Then 'tabla ya existe
                    Dim strSQL As String = "ALTER TABLE " & bookName & " ADD " & queryCVE_ENC
                    Result = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(strSQL, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                    FieldNumDoc(bookInfo)
                End If

                Result = 0
                Dim detailTable = String.Format("dbDET{0}", BloqId)
                Dim oMaestra As New CoreFoundation.eBook.DataLayer.CLS_MAESTRA
                ' The detail table is always requested under the dbDET{id} name, tied to the
                ' template just created or found.
                Result = oMaestra.CreateTabDet(detailTable, plantillaID)


            Else 'el libro YA EXISTIA en la tabla Conf_Bloq
                Dim Result As Integer = 0


                Dim oBloq As New CoreFoundation.eBook.DataLayer.CLS_Conf_Bloq

                ' An already registered book keeps its id and tables; it is only re-tagged with
                ' the module name and saved.
                bookInfo.IsForModule = True
                bookInfo.ModuleName = "Zalbeno"
                Result = oBloq.Update(bookInfo)

                ' Numbering is refreshed only when the header table named in the book record
                ' exists.
                Dim Str_Query As String = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE table_name='" & bookInfo.HeaderTableName.Replace("'", "''") & "'"
                Dim ObjResult As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                If ObjResult IsNot Nothing AndAlso ObjResult.Rows.Count > 0 Then
                    FieldNumDoc(bookInfo)

                Else 'ESTE NO DEBERIA EXISTIR
                End If

                ''va la plantilla
                Dim oPlan As New CoreFoundation.eBook.BusinessLayer.CLS_Template(bookInfo.TemplateId)
                ' The template is reloaded from the book's stored TemplateId. Its record is
                ' updated and its fields rebuilt only when that id is positive.
                Dim Result2 As Integer = 0
                If oPlan IsNot Nothing Then
                    If oPlan.Id > 0 Then
                        Dim oPlantilla As New CoreFoundation.eBook.DataLayer.CLS_CONF_DOC
                        oPlantilla.Cve_Doc = oPlan.Id
                        oPlantilla.Desc_Doc = oPlan.Description
                        oPlantilla.Version = "1.0.0.0"
                        oPlantilla.Tipo_Doc = CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType.Separated
                        Result2 = oPlantilla.Update()
                        conviertePlantilla(oPlan, bookInfo)
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("ConvierteBook: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces a template's field list with one field per non-bookkeeping column of the header
    ''' table (section "E") and the detail table (section "D"), then saves it. If either schema
    ''' query returns Nothing, the loop throws and the catch reports it without saving.
    ''' </summary>
    Private Sub conviertePlantilla(ByVal TemplateInfo As CoreFoundation.eBook.BusinessLayer.CLS_Template, ByVal bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
        Dim Str_Query As String = ""
        Dim headerTable As DataTable = Nothing, detailTable As DataTable = Nothing

        Dim cCoordY As Integer = 0

        Try
            If TemplateInfo IsNot Nothing AndAlso bookInfo IsNot Nothing Then
                ' The in-memory field list is cleared and the three field tables keyed by CVE_DOC
                ' are emptied, so a rerun rebuilds the template rather than appending to earlier
                ' rows.
                TemplateInfo.Fields.Clear()


                Str_Query = "DELETE FROM dbDOC_CVE02 WHERE CVE_DOC = " & TemplateInfo.Id & ";"
                Str_Query += "DELETE FROM dbDOC_GRL01 WHERE CVE_DOC = " & TemplateInfo.Id & ";"
                Str_Query += "DELETE FROM dbDOC_NUM03 WHERE CVE_DOC = " & TemplateInfo.Id & ";"
                Dim bueno As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                Str_Query = "SELECT * FROM INFORMATION_SCHEMA.columns WHERE table_name ='" & bookInfo.HeaderTableName.Replace("'", "''") & "'"
                headerTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                Str_Query = "SELECT * FROM INFORMATION_SCHEMA.columns WHERE table_name ='" & bookInfo.DetailTableName.Replace("'", "''") & "'"
                detailTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                ' Column names and types are upper-cased before comparison, so the skip list and
                ' type cases are matched case-insensitively.
                For Each bc As DataRow In headerTable.Rows
                    Dim nameField As String = bc("COLUMN_NAME").ToString.Trim.ToUpper
                    Dim typeField As String = bc("DATA_TYPE").ToString.Trim.ToUpper


                    ' These are the bookkeeping columns added by ConvierteBook and the trigger
                    ' logic; they are left out of the template.
                    If nameField = "CVE_ENC" Or nameField = "CVE_BLOQ" Or nameField = "NUM_DOC" Or
                       nameField = "FHA_ALTA" Or nameField = "FHA_CAMBIO" Or nameField = "USUARIO" Or
                       nameField = "ULTIMOUSR" Or nameField = "ACTUALIZADO" Or nameField = "NUMDOCPADRE" Or
                       nameField = "BLQPADRE" Or nameField = "CONT_ENC" Then
                    Else
                        Dim agregó As Boolean = True
                        Dim tField As New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
                        ' Header fields are stacked down one column at X = 5, 20 units apart, and
                        ' the tab order follows Y. The first field sits at Y = 20 and the third at
                        ' Y = 60.
                        cCoordY += 20

                        tField.Coord_X = 5
                        tField.Coord_Y = cCoordY
                        tField.Description = nameField
                        tField.Documentation = nameField
                        tField.FieldName = nameField
                        tField.Hide = False
                        tField.isMandatory = False
                        tField.Length = 50
                        tField.Letter = ""
                        tField.Read_Only = False
                        tField.SectionType = "E"c
                        tField.TabIndex = cCoordY
                        tField.Width = 200

                        Select Case typeField.ToString.Trim.ToUpper
                            Case "INT", "NUMERIC", "FLOAT", "SMALLINT", "DECIMAL"
                                tField.FieldType = "NUMERO"
                            Case "NVARCHAR", "VARCHAR", "CHAR", "TEXT"
                                tField.FieldType = "TEXTO"
                                ' A text column whose name starts with CVE or CLAVE becomes a key
                                ' field: "CVE_DEPTO" gives CLAVE, while "NOMBRE" stays TEXTO.
                                If Mid(nameField, 1, 3).ToString.Trim.ToUpper = "CVE" Or Mid(nameField, 1, 5).ToString.Trim.ToUpper = "CLAVE" Then
                                    tField.FieldType = "CLAVE"
                                End If
                            Case "DATETIME"
                                tField.FieldType = "FECHA"
                            Case "BIT"
                                tField.FieldType = "SINO"
                            Case "IMAGE"
                                ' Image columns produce no template field.
                                agregó = False
                            Case Else
                                ' For an unlisted type the message is shown, but the field is
                                ' still added with no FieldType assigned in this method.
                                MessageBox.Show("No existe tipo de datos: " & typeField.ToString.Trim.ToUpper)
                        End Select
                        If agregó Then
                            TemplateInfo.Fields.Add(tField)

                        End If
                    End If
                Next

                ' The detail skip list differs from the header one: it adds IDDET and CONT_DET and
                ' omits ULTIMOUSR, NUMDOCPADRE, BLQPADRE and CONT_ENC.
                For Each bc As DataRow In detailTable.Rows
                    Dim nameField As String = bc("COLUMN_NAME").ToString.Trim.ToUpper
                    Dim typeField As String = bc("DATA_TYPE").ToString.Trim.ToUpper

                    If nameField = "IDDET" Or nameField = "CVE_BLOQ" Or nameField = "CVE_ENC" Or nameField = "NUM_DOC" Or
                       nameField = "FHA_ALTA" Or nameField = "FHA_CAMBIO" Or nameField = "ACTUALIZADO" Or
                       nameField = "USUARIO" Or nameField = "CONT_DET" Then
                    Else
                        Dim agregó As Boolean = True
                        Dim tField As New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields

                        ' Detail fields all share position 0,0, tab index 5 and width 112. There
                        ' is no CVE/CLAVE key detection here, so text columns always become TEXTO.
                        tField.Coord_X = 0
                        tField.Coord_Y = 0
                        tField.Description = nameField
                        tField.FieldName = nameField
                        tField.Hide = False
                        tField.isMandatory = False
                        tField.Length = 50
                        tField.Letter = ""
                        tField.Read_Only = False

                        tField.SectionType = "D"c
                        tField.TabIndex = 5
                        tField.Width = 112

                        Select Case typeField.ToString.Trim.ToUpper
                            Case "INT", "NUMERIC", "FLOAT", "SMALLINT", "DECIMAL"
                                tField.FieldType = "NUMERO"
                            Case "NVARCHAR", "VARCHAR", "CHAR", "TEXT"
                                tField.FieldType = "TEXTO"
                            Case "DATETIME"
                                tField.FieldType = "FECHA"
                            Case "BIT"
                                tField.FieldType = "SINO"
                            Case "IMAGE"
                                agregó = False
                            Case Else
                                MessageBox.Show("No existe tipo de datos: " & typeField.ToString.Trim.ToUpper)
                        End Select
                        If agregó Then
                            TemplateInfo.Fields.Add(tField)

                        End If
                    End If
                Next
                ' Persists the rebuilt field list; nothing is saved if an exception occurred
                ' earlier in the method.
                TemplateInfo.Save()
            End If
        Catch ex As Exception
            MessageBox.Show("conviertePlantilla: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the header table's NUM_DOC a running sequence. It fills existing null values, moves
    ''' the book counter FOL_ACT past the current maximum and installs an insert trigger that
    ''' numbers future rows from that counter.
    ''' </summary>
    Private Sub FieldNumDoc(ByVal bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
        Try
            If bookInfo.Name.ToString.Trim = "dbBITACORA_USUARIOS" Or bookInfo.Name.ToString.Trim = "dbTBCHECADAS" Or bookInfo.Name.ToString.Trim = "dbTRABNOMI_HIST" Or bookInfo.Name.ToString.Trim = "dbTBCHECA" Or bookInfo.Name.ToString.Trim = "dbTRABACUM_M" Or bookInfo.Name.ToString.Trim = "dbTRABAJAD_HIST" Then
                'no procede, ya que no hay campos mapeados como tal en la tabla de cabecera de estos libros
            Else
                Dim result As Integer = 0
                ' A single null NUM_DOC row is enough to trigger the bulk numbering update below.
                Dim Str_Query As String = "SELECT TOP(1) NUM_DOC FROM " & bookInfo.HeaderTableName & " WHERE NUM_DOC IS NULL "
                Dim dtNULL As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                If dtNULL IsNot Nothing AndAlso dtNULL.Rows.Count > 0 Then
                    'Se actualizan con valor conseguutivo y empiezan con ceros.
                    Str_Query = ""
                    ' The variable is assigned in the same UPDATE, so each null row receives the
                    ' next value of the counter.
                    Str_Query += "DECLARE @num_doc INT = 0;"
                    Str_Query += "UPDATE " & bookInfo.HeaderTableName
                    Str_Query += " SET num_DOC  = @num_doc , @num_doc = @num_doc + 1"
                    Str_Query += " WHERE num_DOC IS NULL;"
                    result = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                End If

                Str_Query = ""
                ' Moves the book counter past the highest number: with MAX(NUM_DOC) = 41, FOL_ACT
                ' becomes 42. An empty or all-null table leaves FOL_ACT unchanged.
                Str_Query = "DECLARE @NUM_DOC_MAX INT;"
                Str_Query += "SELECT @NUM_DOC_MAX = MAX(NUM_DOC) FROM " & bookInfo.HeaderTableName & ";"
                Str_Query += "IF @NUM_DOC_MAX IS NOT NULL "
                Str_Query += "BEGIN "
                Str_Query += "Update DBCONF_BLOQ SET FOL_ACT = (@NUM_DOC_MAX +1) WHERE CVE_BLOQ=" & bookInfo.Id & ";"
                Str_Query += "END;"

                result = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Str_Query, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)


                Dim Tabla As DataTable = Nothing
                ' The trigger name embeds the book id, so book 57 uses fieldNumDocBOOK57. It is
                ' created only when that name is absent and the lookup returned a table.
                Str_Query = "SELECT name FROM sysobjects WHERE type='TR' AND name='fieldNumDocBOOK" & bookInfo.Id.ToString.Trim & "'"
                Tabla = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Str_Query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                If Not Tabla Is Nothing AndAlso Tabla.Rows.Count = 0 Then
                    Str_Query = ""
                    ' After an insert that leaves NUM_DOC null, the trigger reads FOL_ACT and
                    ' numbers the null rows from it. It then stores the advanced counter back, so
                    ' the next insert continues the sequence.
                    Str_Query &= "CREATE TRIGGER [dbo].[fieldNumDocBOOK" & bookInfo.Id.ToString.Trim & "] "
                    Str_Query &= "   ON  [dbo].[" & bookInfo.HeaderTableName.ToString.Trim & "] "
                    Str_Query &= "   AFTER INSERT "
                    Str_Query &= "AS "
                    Str_Query &= " BEGIN"
                    Str_Query &= vbTab & "SET NOCOUNT ON; "
                    Str_Query &= ""
                    Str_Query &= vbTab & "IF EXISTS (SELECT 1 FROM inserted WHERE inserted.NUM_DOC IS NULL) "
                    Str_Query &= vbTab & vbTab & "BEGIN"
                    Str_Query &= vbTab & vbTab & vbTab & "declare @next_num_Doc INT;"
                    Str_Query &= vbTab & vbTab & vbTab & "SELECT @next_num_Doc=FOL_ACT FROM dbConf_Bloq WHERE cve_bloq=" & bookInfo.Id & ";"
                    Str_Query &= vbTab & vbTab & vbTab & "UPDATE [" & bookInfo.HeaderTableName.ToString.Trim & "] SET NUM_DOC = @next_num_Doc, @next_num_Doc = @next_num_Doc + 1 WHERE NUM_DOC IS NULL"
                    Str_Query &= vbTab & vbTab & vbTab & "UPDATE dbConf_Bloq SET FOL_ACT = @next_num_Doc WHERE cve_bloq=" & bookInfo.Id & ";"
                    Str_Query &= vbTab & vbTab & "END"
                    Str_Query &= " END"
                    result = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(Str_Query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("llenaNumDoc: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Renames three books with fixed ids to new names, marks them disabled and tags them with the
    ''' module. This runs before the resource list is processed. Ids that are not found are skipped.
    ''' </summary>
    Private Sub revisaBooksDuplicados()
        Dim oBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
        Dim bookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Try

            bookInfo = Nothing
            ' Each block repeats the same steps for a different fixed id: look up, rename,
            ' disable, tag, update.
            bookInfo = oBook.GetBook(184)
            If bookInfo IsNot Nothing Then
                Dim Result As Integer = 0


                Dim oBloq As New CoreFoundation.eBook.DataLayer.CLS_Conf_Bloq
                bookInfo.Name = "xHijos"
                bookInfo.Status = CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Disabled
                bookInfo.IsForModule = True
                bookInfo.ModuleName = "Zalbeno"
                Result = oBloq.Update(bookInfo)
            End If

            bookInfo = Nothing
            bookInfo = oBook.GetBook(26)
            If bookInfo IsNot Nothing Then
                Dim Result As Integer = 0


                Dim oBloq As New CoreFoundation.eBook.DataLayer.CLS_Conf_Bloq
                bookInfo.Name = "xtipo curso"
                bookInfo.Status = CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Disabled
                bookInfo.IsForModule = True
                bookInfo.ModuleName = "Zalbeno"
                Result = oBloq.Update(bookInfo)
            End If

            bookInfo = Nothing
            bookInfo = oBook.GetBook(83)
            If bookInfo IsNot Nothing Then
                Dim Result As Integer = 0


                Dim oBloq As New CoreFoundation.eBook.DataLayer.CLS_Conf_Bloq
                bookInfo.Name = "xTipo de Movimiento"
                bookInfo.Status = CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Disabled
                bookInfo.IsForModule = True
                bookInfo.ModuleName = "Zalbeno"
                Result = oBloq.Update(bookInfo)
            End If

        Catch ex As Exception
            MessageBox.Show("revisaBooksDuplicados: " & ex.Message)
        End Try
    End Sub


End Class
