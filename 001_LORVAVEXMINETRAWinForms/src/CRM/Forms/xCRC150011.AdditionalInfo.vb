' Builds the extra parts of the client edit form: one tab per configured additional book, ribbon
' buttons for extra processes, and lookup editors for some of the client template's numeric
' fields. CreateAdditionalInfoTabs keeps the book configurations in AdditionalBooks and puts one
' book control, filtered to the current ClientId, on each new tab. SaveAdditionalBooks later walks
' the tabs after the first, matches each control back to its configuration by book id, and writes
' ClientId into the relation field before saving. Tabs must therefore be created before saving.
' Every method except CreateFields catches its own exceptions and reports them in a message box
' instead of rethrowing.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.Procesos.Controls

Namespace CRM.Forms
Partial Public Class xCRC150011
     Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

     ''' <summary>
     ''' ProgramName and SectionName are the lookup keys LoadAdditionalProcess uses to find the
     ''' process buttons registered for this form.
     ''' </summary>
     Private Const ProgramName As String = "CRM"
     Private Const SectionName As String = "ClientEdit"

     ''' <summary>
     ''' Linear search that returns the first relation whose HotelId matches. A null or empty list,
     ''' no match, or a caught exception all give Nothing, and an exception is also shown to the
     ''' user.
     ''' </summary>
     Private Function GetHotelRelation(ByVal Relations As List(Of CLS_HotelCompanyRelationInfo), ByVal HotelId As Integer) As CLS_HotelCompanyRelationInfo
          Dim HotelRelation As CLS_HotelCompanyRelationInfo = Nothing
          Try
               If Relations IsNot Nothing Then
                    If Relations.Count > 0 Then
                         For Each Relation As CLS_HotelCompanyRelationInfo In Relations
                              If Relation.HotelId = HotelId Then
                                   HotelRelation = Relation
                                   Exit For
                              End If
                         Next
                    End If
               End If
          Catch ex As Exception
               MessageBox.Show(String.Format("GetHotelRelation: {0}", ex.Message))
          End Try
          Return HotelRelation
     End Function

     Private Sub CreateAdditionalInfoTabs()
          Try
               SetProgramMessage("Configurando los books de información adicional...")
               ' FindBy gets a fresh criteria object with nothing set. The result is kept in the
               ' AdditionalBooks field, which SaveAdditionalBooks reads later to match tab
               ' controls to their configuration.
               AdditionalBooks = CLS_CustomerAdditionalBAL.FindBy(New CLS_CustomerAdditionalInfo())
               If AdditionalBooks IsNot Nothing AndAlso AdditionalBooks.Count > 0 Then
                    For Each AB As CLS_CustomerAdditionalInfo In AdditionalBooks
                         Dim Tab As New DevExpress.XtraTab.XtraTabPage()

                         With Tab
                              .Text = AB.PageName
                              .Tooltip = AB.PageDescription
                              If AB.RelationType = CLS_CustomerAdditionalInfo.eRelationType.Header Then
                                   Dim Control As New BookHeaderXtraUserControl()
                                   With Control
                                        .BookId = AB.BookId
                                        ' The filter limits the book to this client's rows; for
                                        ' example, a relation field X and ClientId 42 give "X =
                                        ' 42".
                                        Dim RowFilter As String = String.Format("{0} = {1}", AB.RelationFieldName, ClientId)
                                        Dim BookDataset As New CLS_BookDataset(AB.BookId, RowFilter)
                                        ' When the dataset has no header table the control is left
                                        ' unconfigured, but it is still added to the tab.
                                        If BookDataset.HeaderTable IsNot Nothing Then
                                             ' The column default makes every row created later,
                                             ' including the blank row on the next line, carry the
                                             ' client's id in the relation field.
                                             BookDataset.HeaderTable.Columns(AB.RelationFieldName).DefaultValue = ClientId
                                             ' A header book needs one row to edit, so when no
                                             ' stored row matches the filter an empty row is added
                                             ' with the default already filled in.
                                             If BookDataset.HeaderTable.Rows.Count <= 0 Then BookDataset.HeaderTable.Rows.Add(BookDataset.HeaderTable.NewRow())
                                             .BookDataset = BookDataset
                                             .ProgramMessageStaticBarItem = ProgramMessageBarStaticItem
                                             .LoadControls()
                                             .Dock = System.Windows.Forms.DockStyle.Fill
                                             .objDocumentUI.WriteinHeaderField(AB.RelationFieldName, ClientId)
                                             ' A document number is only set when ClientId is
                                             ' positive, so with ClientId 0 the header gets none.
                                             If ClientId > 0 Then .objDocumentUI.SetDocumentNumber(BookDataset.HeaderTable)
                                        End If
                                   End With
                                   .Controls.Add(Control)
                              ElseIf AB.RelationType = CLS_CustomerAdditionalInfo.eRelationType.ChildTable Then
                                   Dim Control As New TabularBookXtraUserControl()
                                   With Control
                                        Dim RowFilter As String = String.Format("{0} = {1}", AB.RelationFieldName, ClientId)
                                        ' Child tables use the same filter and column default as
                                        ' header books, but they get no blank row and no
                                        ' LoadControls call.
                                        Dim BookDataset As New CLS_BookDataset(AB.BookId, RowFilter)
                                        If BookDataset.HeaderTable IsNot Nothing Then
                                             BookDataset.HeaderTable.Columns(AB.RelationFieldName).DefaultValue = ClientId
                                             .BookDataset = BookDataset
                                             .BookId = AB.BookId
                                             .Dock = System.Windows.Forms.DockStyle.Fill
                                        End If
                                   End With
                                   .Controls.Add(Control)
                              End If
                         End With
                         ' Every configuration gets a tab, even one whose relation type matched
                         ' neither branch and which stays empty. An exception ends the loop, so
                         ' later books get no tab.
                         AditionalInfoXtraTabControl.TabPages.Add(Tab)
                    Next
               End If
          Catch ex As Exception
               MessageBox.Show(String.Format("CreateAdditionalInfoTabs: {0}", ex.Message))
          End Try
     End Sub

     ''' <summary>
     ''' Returns True after all tabs are processed. It returns False, the Function's default value,
     ''' when an exception is caught and shown.
     ''' </summary>
     Private Function SaveAdditionalBooks() As Boolean
          Try
               ' Page 0 is skipped. Each later page is expected to hold its book control as its
               ' first child.
               If AditionalInfoXtraTabControl.TabPages.Count > 1 Then
                    If AdditionalBooks.Count > 0 Then
                         For i As Integer = 1 To AditionalInfoXtraTabControl.TabPages.Count - 1
                              Dim Control As Object = AditionalInfoXtraTabControl.TabPages(i).Controls(0)
                              If Control IsNot Nothing Then
                                   ' The types are compared exactly, so a control of a derived
                                   ' type matches neither branch and is not saved.
                                   If GetType(BookHeaderXtraUserControl).Equals(Control.GetType) Then
                                        Dim BookControl As BookHeaderXtraUserControl = DirectCast(Control, BookHeaderXtraUserControl)
                                        Dim AdditionalBook As CLS_CustomerAdditionalInfo = Nothing
                                        For Each AdditionalBook In AdditionalBooks
                                             ' The configuration is matched to the control by
                                             ' comparing its BookId with the control's Book.Id.
                                             If AdditionalBook.BookId = BookControl.Book.Id Then
                                                  Exit For
                                             End If
                                        Next
                                        If AdditionalBook IsNot Nothing Then
                                             ' ClientId is written again at save time so saved
                                             ' rows carry the id the form holds now, not only the
                                             ' one used when the tabs were built.
                                             BookControl.objDocumentUI.WriteinHeaderField(AdditionalBook.RelationFieldName, ClientId)
                                             BookControl.Save()
                                        End If
                                   ElseIf GetType(TabularBookXtraUserControl).Equals(Control.GetType) Then
                                        Dim BookControl As TabularBookXtraUserControl = DirectCast(Control, TabularBookXtraUserControl)
                                        Dim AdditionalBook As CLS_CustomerAdditionalInfo = Nothing
                                        For Each AdditionalBook In AdditionalBooks
                                             If AdditionalBook.BookId = BookControl.Book.Id Then
                                                  Exit For
                                             End If
                                        Next
                                        If AdditionalBook IsNot Nothing Then
                                             ' An empty filter and sort with CurrentRows returns
                                             ' added, modified and unchanged rows but skips
                                             ' deleted ones, so only live rows get the client id
                                             ' before Update.
                                             For Each Row As DataRow In DirectCast(BookControl.BookGridControl.DataSource, DataTable).Select("", "", DataViewRowState.CurrentRows)
                                                  Row.Item(AdditionalBook.RelationFieldName) = ClientId
                                             Next
                                             BookControl.BookDataset.Update()
                                        End If
                                   End If
                              End If
                         Next
                    End If
               End If
               Return True
          Catch ex As Exception
               MessageBox.Show(String.Format("SaveAdditionalBooks: {0}", ex.Message))
          End Try
     End Function

     ''' <summary>
     ''' Returns True on success and False after a caught exception.
     ''' </summary>
     Private Function LoadAdditionalProcess() As Boolean
          Try
               Dim objApp As New CLS_ButtonInfo()
               With objApp
                    .ProgramName = ProgramName
                    .ProgramSectionName = SectionName
               End With
               Dim busApp As New CLS_Button()
               ' Buttons are looked up by the form's program and section names. An empty or null
               ' result hides the process group.
               Dim lstPrograms As List(Of CLS_ButtonInfo) = busApp.FindBy(objApp)
               If lstPrograms IsNot Nothing AndAlso lstPrograms.Count > 0 Then
                    Dim i As Integer = 0
                    ' The criteria variable is reused as the loop variable. i counts every entry,
                    ' including skipped ones, so names can have gaps: Button0 then Button2 when
                    ' the second entry has no positive Id.
                    For Each objApp In lstPrograms
                         If objApp IsNot Nothing AndAlso objApp.Id > 0 Then
                              ' Records the image count before any image is added. For example, 3
                              ' images before and one added gives index 3, while a failed or empty
                              ' download leaves the count at 3 and gives -1.
                              Dim ImageCount As Integer = LargeImageCollection.Images.Count
                              ' The icon is read from the local file when it exists; otherwise its
                              ' bytes are downloaded by button id, and an empty download adds no
                              ' image.
                              If (Not IO.File.Exists(objApp.IconPath)) Then
                                   Dim binButton() As Byte = busApp.DownloadIconImageFile(objApp.Id)
                                   If binButton IsNot Nothing AndAlso binButton.Length > 0 Then
                                        LargeImageCollection.AddImage(Image.FromStream(New IO.MemoryStream(binButton)))
                                   End If
                              Else
                                   LargeImageCollection.AddImage(Image.FromFile(objApp.IconPath))
                              End If
                              Dim myButtonItem As New BarButtonItem

                              With myButtonItem
                                   .Caption = objApp.Prompt
                                   .Description = objApp.Description
                                   .Name = "Button" & i
                                   ' The index is the last image added for this button, or -1 when
                                   ' no image was added for it.
                                   .LargeImageIndex = If(LargeImageCollection.Images.Count > ImageCount, LargeImageCollection.Images.Count - 1, -1)
                                   ' The item's Tag stores the whole button record, and every
                                   ' created button is wired to ProcessButtonItem_ItemClick.
                                   .Tag = objApp
                              End With
                              ProcessesRibbonPageGroup.ItemLinks.Add(myButtonItem)
                              AddHandler myButtonItem.ItemClick, AddressOf ProcessButtonItem_ItemClick
                         End If
                         i += 1
                    Next
               Else
                    ProcessesRibbonPageGroup.Visible = False
               End If
               Return True
          Catch ex As Exception
               MessageBox.Show(ex.Message)
          End Try

     End Function

     ''' <summary>
     ''' Adds lookup editors for fields of the "eClient" book template. There is no exception
     ''' handling here, so any failure, including a missing book or help table, goes to the caller.
     ''' </summary>
     Public Sub CreateFields()
          Dim objBook As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
          Dim objBKInfo As CLS_BookInfo = objBook.GetBook("eClient")
          Dim lstTemplateFields As List(Of CLS_Template_Fields) = CLS_Template_Fields.GetFields(objBKInfo.TemplateId)
          For Each TA As CLS_Template_Fields In lstTemplateFields
               ' Only fields of type "NUMERO" with a positive HelpId get an editor; all others are
               ' skipped.
               If TA.FieldType = "NUMERO" AndAlso TA.HelpId > 0 Then
                    Dim objHlpB As New CLS_HELP()
                    Dim objHelp As CLS_TabEstInfo = objHlpB.GetHelp(TA.HelpId)
                    Dim cbFields As New LookUpEdit
                    With cbFields
                         .Name = String.Format("lookupedit{0}", TA.FieldName)
                         .Properties.NullText = String.Format("Seleccione un(a) {0}", TA.Description)
                         ' Binding EditValue to the FieldName column of ClientDocument.dtEnc makes
                         ' a selection write straight into that column of the client's document
                         ' table.
                         .DataBindings.Add("EditValue", ClientDocument.dtEnc, TA.FieldName)
                         Dim dtOptions As DataTable = objHlpB.GetHelpTable(objHelp, "")
                         With .Properties
                              .DataSource = dtOptions
                              ' The help table needs at least two columns: column 1 is shown to
                              ' the user and column 0 is stored as the value.
                              .DisplayMember = dtOptions.Columns.Item(1).ColumnName
                              .ValueMember = dtOptions.Columns.Item(0).ColumnName
                              .BestFitMode = BestFitMode.BestFitResizePopup
                         End With
                    End With
                    Dim li As DevExpress.XtraLayout.LayoutItem = StatsLayoutControlGroup.AddItem(String.Format("{0}:", TA.Description), cbFields)
                    ' Mandatory fields are only marked with a red, bold caption; nothing here
                    ' requires a value.
                    If TA.isMandatory Then
                         li.AppearanceItemCaption.ForeColor = Color.Red
                         li.AppearanceItemCaption.Font = New Font(li.AppearanceItemCaption.Font, FontStyle.Bold)
                    End If
               End If
          Next
     End Sub

End Class
End Namespace
