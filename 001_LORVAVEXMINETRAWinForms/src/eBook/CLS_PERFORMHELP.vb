Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
''' <summary>
''' Opens a help (F4) of a field: the rows of the help table (CLS_TabEstInfo: table, up to six
''' fields and their headers), filtered by ParentFilter, in the help list of the framework. The
''' picked row's first field goes into the target editor, and its num_doc, when the table has one,
''' into the editor's Tag. A multiple help lets several rows be ticked (frm_AyudaMultiple); their
''' first fields go into the editor joined by "; ".
''' </summary>
Public Class CLS_PERFORMHELP

    Private m_Help As CLS_TabEstInfo
    Private m_Multiple As Boolean
    Private m_BookId As Integer

    ''' <summary>
    ''' The text box or editor (TextBox, TextEdit, ButtonEdit …) that receives the picked value.
    ''' </summary>
    Public Property TargetTextBox As Object

    ''' <summary>
    ''' SQL condition that limits the help rows, "" for all of them.
    ''' </summary>
    Public Property ParentFilter As String

    ''' <summary>
    ''' The list of the last multiple help, kept so that its book can be saved with the document.
    ''' </summary>
    Public ReadOnly Property MultipleHelp As frm_AyudaMultiple

    Public Sub New(ByVal TargetTextBox As Object, ByVal Help As CLS_TabEstInfo, ByVal Multiple As Boolean, ByVal ParentFilter As String, ByVal BookId As Integer)
        Me.TargetTextBox = TargetTextBox
        m_Help = Help
        m_Multiple = Multiple
        Me.ParentFilter = ParentFilter
        m_BookId = BookId
    End Sub

    Public Sub PerformHelp()
        PerformHelp("")
    End Sub

    Public Sub PerformHelp(ByVal ConnectionString As String)
        If m_Help Is Nothing OrElse String.IsNullOrEmpty(m_Help.TableName) OrElse String.IsNullOrEmpty(m_Help.Field1) Then Exit Sub
        Dim dtHelp As DataTable = GetHelpTable(m_Help, ParentFilter, ConnectionString)
        If dtHelp Is Nothing Then Exit Sub
        If m_Multiple Then
            _MultipleHelp = New frm_AyudaMultiple
            With _MultipleHelp
                .Help = m_Help
                .HelpId = m_Help.Id
                .HelpTable = dtHelp
                .ParentBook = m_BookId
                .Seleccion = If(TargetTextBox Is Nothing, "", CStr(TargetTextBox.Text))
                .ShowDialog()
                If TargetTextBox IsNot Nothing Then TargetTextBox.Text = .Seleccion
            End With
        Else
            Dim oRow As DataRow = ShowList(m_Help, dtHelp)
            If oRow IsNot Nothing AndAlso TargetTextBox IsNot Nothing Then
                If oRow.Table.Columns.Contains("num_doc") Then TargetTextBox.Tag = oRow("num_doc")
                TargetTextBox.Text = oRow(m_Help.Field1).ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the help filtered by Filter and gives back the picked row, or Nothing.
    ''' </summary>
    Public Function SelectFromHelp(ByVal Help As CLS_TabEstInfo, ByVal Filter As String) As DataRowView
        If Help Is Nothing OrElse String.IsNullOrEmpty(Help.TableName) OrElse String.IsNullOrEmpty(Help.Field1) Then Return Nothing
        Dim dtHelp As DataTable = GetHelpTable(Help, Filter, "")
        If dtHelp Is Nothing Then Return Nothing
        Dim oRow As DataRow = ShowList(Help, dtHelp)
        If oRow Is Nothing Then Return Nothing
        Return dtHelp.DefaultView(dtHelp.Rows.IndexOf(oRow))
    End Function

    Private Function GetHelpTable(ByVal Help As CLS_TabEstInfo, ByVal Filter As String, ByVal ConnectionString As String) As DataTable
        Dim objHelp As New CLS_HELP
        If Not String.IsNullOrWhiteSpace(ConnectionString) Then objHelp.ConnectionString = ConnectionString
        Return objHelp.GetHelpTable(Help, If(Filter, ""))
    End Function

    Private Function ShowList(ByVal Help As CLS_TabEstInfo, ByVal dtHelp As DataTable) As DataRow
        Dim sCurrent As String = ""
        If TargetTextBox IsNot Nothing Then sCurrent = CStr(TargetTextBox.Text).Trim
        With Help
            Return LORVAVEX.EVRERA.Funciones.ayudaF4x__CxC(dtHelp, sCurrent, .Description, False, .Field1, .Header1, If(.Field2, ""), If(.Header2, ""), If(.Field3, ""), If(.Header3, ""), If(.Field4, ""), If(.Header4, ""), If(.Field5, ""), If(.Header5, ""), If(.Field6, ""), If(.Header6, ""))
        End With
    End Function

End Class
End Namespace
