Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Forms

    ''' <summary>
    ''' What the question (parameter) panels of xEBR210012 (report questions), xEBT130010 (trigger
    ''' parameters) and xEBD470010 (dashboard questions) share. Each panel edits the focused row of a
    ''' grid bound to a List: its editors are bound to the same list, so they follow the grid's
    ''' current row through the form's BindingContext, and Accept/Cancel end or cancel that row's
    ''' edit. Yes/No combos (items "No", "Si") are bound by SelectedIndex to Boolean members.
    ''' </summary>
    Friend Module ParameterEditing

        ''' <summary>Binds Editor.PropertyName to Member of the rows of List; an earlier binding of that property is replaced.</summary>
        Friend Sub BindEditor(ByVal Editor As Control, ByVal PropertyName As String, ByVal List As Object, ByVal Member As String)
            Dim Old As Binding = Editor.DataBindings(PropertyName)
            If Old IsNot Nothing Then Editor.DataBindings.Remove(Old)
            Editor.DataBindings.Add(New Binding(PropertyName, List, Member, True))
        End Sub

        ''' <summary>Binds a No/Si combo's SelectedIndex to a Boolean member: index 1 is True, 0 False.</summary>
        Friend Sub BindYesNo(ByVal Combo As ComboBoxEdit, ByVal List As Object, ByVal Member As String)
            Dim Old As Binding = Combo.DataBindings("SelectedIndex")
            If Old IsNot Nothing Then Combo.DataBindings.Remove(Old)
            Dim YesNo As New Binding("SelectedIndex", List, Member, False)
            AddHandler YesNo.Format, Sub(s As Object, e As ConvertEventArgs)
                                         e.Value = If(e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) AndAlso CBool(e.Value), 1, 0)
                                     End Sub
            AddHandler YesNo.Parse, Sub(s As Object, e As ConvertEventArgs)
                                        e.Value = (e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) AndAlso CInt(e.Value) = 1)
                                    End Sub
            Combo.DataBindings.Add(YesNo)
        End Sub

        ''' <summary>Binds an Integer member to SelectedIndex (the environment variable combo lists the variables in enum order).</summary>
        Friend Sub BindIndex(ByVal Combo As ComboBoxEdit, ByVal List As Object, ByVal Member As String)
            BindEditor(Combo, "SelectedIndex", List, Member)
        End Sub

        ''' <summary>The environment variables a question can take its value from, in the order of CLS_EnvironmentVariables.eVariable (None first).</summary>
        Friend Sub FillEnvironmentVariables(ByVal Combo As ComboBoxEdit)
            Combo.Properties.Items.Clear()
            For Each Variable As Object In [Enum].GetValues(GetType(CLS_EnvironmentVariables.eVariable))
                Combo.Properties.Items.Add([Enum].GetName(GetType(CLS_EnvironmentVariables.eVariable), Variable))
            Next
        End Sub

        ''' <summary>
        ''' Fills the panel's environment variable combo and gives the grid column's lookup the same
        ''' variables as a table (Id = the enum value, Name), so the grid shows names for the stored
        ''' numbers.
        ''' </summary>
        Friend Sub LoadEnvironmentVariables(ByVal Combo As ComboBoxEdit, ByVal Lookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
            FillEnvironmentVariables(Combo)
            If Lookup Is Nothing Then Exit Sub
            Dim Variables As New DataTable("EnvironmentVariables")
            Variables.Columns.Add("Id", GetType(Integer))
            Variables.Columns.Add("Name", GetType(String))
            For Each Variable As Object In [Enum].GetValues(GetType(CLS_EnvironmentVariables.eVariable))
                Variables.Rows.Add(CInt(Variable), [Enum].GetName(GetType(CLS_EnvironmentVariables.eVariable), Variable))
            Next
            Lookup.DataSource = Variables
            Lookup.ValueMember = "Id"
            Lookup.DisplayMember = "Name"
        End Sub

        ''' <summary>Gives a grid column's help lookup the help table (stores the id, shows the description).</summary>
        Friend Sub BindHelpLookup(ByVal Lookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, ByVal HelpTable As DataTable)
            If Lookup Is Nothing OrElse HelpTable Is Nothing OrElse HelpTable.Columns.Count < 2 Then Exit Sub
            Lookup.DataSource = HelpTable
            Lookup.DisplayMember = HelpTable.Columns(1).ColumnName
            Lookup.ValueMember = HelpTable.Columns(0).ColumnName
        End Sub

        ''' <summary>Discards the pending edit of the row the control is bound to (unbound controls are skipped).</summary>
        Friend Sub CancelCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try
                If Sender.DataBindings.Count > 0 AndAlso Sender.DataBindings(PropertyName) IsNot Nothing Then
                    Sender.DataBindings(PropertyName).BindingManagerBase?.CancelCurrentEdit()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CancelControlCurrentEdit: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Commits the pending edit of the row the control is bound to (unbound controls are skipped):
        ''' the control's value is written to the row first, as .NET's EndCurrentEdit does and Mono's does not.
        ''' </summary>
        Friend Sub EndCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try
                If Sender.DataBindings.Count > 0 AndAlso Sender.DataBindings(PropertyName) IsNot Nothing Then
                    Sender.DataBindings(PropertyName).WriteValue()
                    Sender.DataBindings(PropertyName).BindingManagerBase?.EndCurrentEdit()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' A name as it is stored and used to build object names (Trigger_Name, stored procedures):
        ''' trimmed, with quotes, brackets, semicolons and control characters removed. Nothing gives "".
        ''' </summary>
        Friend Function CleanName(ByVal Value As Object) As String
            If Value Is Nothing OrElse IsDBNull(Value) Then Return String.Empty
            Dim Result As New System.Text.StringBuilder
            For Each c As Char In Value.ToString()
                If Char.IsControl(c) OrElse "'""[];`".IndexOf(c) >= 0 Then Continue For
                Result.Append(c)
            Next
            Return Result.ToString().Trim()
        End Function

        ''' <summary>The help table of the question panels: id and description of every help (CLS_HELP).</summary>
        Friend Function LoadHelpTable() As DataTable
            Return New CoreFoundation.eBook.BusinessLayer.CLS_HELP().GetSimpleHelpTable()
        End Function

        ''' <summary>The description of the help with this id in HelpTable ("" when none).</summary>
        Friend Function HelpDescription(ByVal HelpTable As DataTable, ByVal HelpId As Object) As String
            If HelpTable Is Nothing OrElse HelpId Is Nothing OrElse IsDBNull(HelpId) OrElse Not IsNumeric(HelpId) OrElse CInt(HelpId) <= 0 Then Return String.Empty
            Dim Rows() As DataRow = HelpTable.Select(String.Format("{0} = {1}", HelpTable.Columns(0).ColumnName, CInt(HelpId)))
            If Rows.Length = 0 Then Return String.Empty
            Return Rows(0)(1).ToString().Trim()
        End Function

        ''' <summary>
        ''' The F4 help of helps: the user picks one of HelpTable's helps; the editor gets its
        ''' description as Text and its id as Tag.
        ''' </summary>
        Friend Sub PickHelp(ByVal Sender As Object, ByVal HelpTable As DataTable)
            Try
                If HelpTable Is Nothing Then HelpTable = LoadHelpTable()
                Dim Selected As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4_(HelpTable, Sender.Text, "Ayudas", HelpTable.Columns(0).ColumnName, "Id",
                                                             HelpTable.Columns(1).ColumnName, "Descripción")
                If Selected IsNot Nothing Then
                    Sender.Text = Selected(1).ToString().Trim()
                    Sender.Tag = Selected(0)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("GetHelp: {0}", ex.Message))
            End Try
        End Sub
    End Module
End Namespace
