' Provides a DataGridView text column tied to a template field, whose ShowHelp runs PerformHelp on
' a CLS_PERFORMHELP object for a given text box. Before each run it builds a filter of the form
' FilterField = 'value' from the field's ParentField, reading the value from the DocumentUI header
' when present there and otherwise from the grid's current row. The help object is created on
' first use and then kept, so Field, DocumentUI and BookId should be set before the first
' ShowHelp. Errors are shown in a message box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
  Public Class CLS_FieldTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    ''' <summary>
    ''' Later calls only update ParentFilter and TargetTextBox, so the Multiple flag and BookId
    ''' captured at creation stay fixed.
    ''' </summary>
    Private objPerformHelp As CLS_PERFORMHELP

    Dim m_Field As CLS_Template_Fields
    Public Property Field As CLS_Template_Fields
      Get
        Return m_Field
      End Get
      Set(value As CLS_Template_Fields)
        m_Field = value
      End Set
    End Property

    Dim m_BookId As Integer
    Public WriteOnly Property BookId As Integer
      Set(value As Integer)
        m_BookId = value
      End Set
    End Property

    Dim m_DocumentUI As CLS_Book_Document
    Public Property DocumentUI As CLS_Book_Document
      Get
        Return m_DocumentUI
      End Get
      Set(value As CLS_Book_Document)
        m_DocumentUI = value
      End Set
    End Property

    Public Sub New(Field As CLS_Template_Fields)
      m_Field = Field
    End Sub

    Public Sub ShowHelp(txtField As TextBox)
      Try
        If m_Field IsNot Nothing Then
          With m_Field
            ' Help runs only with a positive HelpId and a Help object whose Id is positive;
            ' otherwise ShowHelp does nothing.
            If .HelpId > 0 AndAlso .Help IsNot Nothing AndAlso .Help.Id > 0 Then
              Dim strParentFilter As String = GetParentFilter()
              If objPerformHelp Is Nothing Then
                objPerformHelp = New CLS_PERFORMHELP(txtField, .Help, m_Field.Multiple, strParentFilter, m_BookId)
              Else
                objPerformHelp.ParentFilter = strParentFilter
              End If
              objPerformHelp.TargetTextBox = txtField
              objPerformHelp.PerformHelp()
            End If
          End With
        End If

      Catch ex As Exception
        MessageBox.Show(String.Format("Error en la función ShowHelp({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Sub

    Private Function GetParentFilter() As String
      Dim strParentFilter As String = ""
      If m_Field IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_Field.ParentField) Then
        ' The header takes priority; a header value of Nothing falls through to the grid row
        ' lookup.
        If DocumentUI IsNot Nothing AndAlso DocumentUI.HeaderFields.Contains(m_Field.ParentField) Then
          Dim value As Object = DocumentUI.GetFieldValue(m_Field.ParentField)
          If value IsNot Nothing Then
            ' Quotes are doubled, e.g. FilterField CODE with value A'B gives CODE = 'A''B'.
            strParentFilter = String.Format("{0} = '{1}'", m_Field.FilterField, Convert.ToString(value).Replace("'", "''"))
            Return strParentFilter
          End If
        End If

        If Me.DataGridView.Columns.Contains(m_Field.ParentField) Then
          strParentFilter = String.Format("{0} = '{1}'", m_Field.FilterField, Convert.ToString(Me.DataGridView.CurrentRow.Cells(m_Field.ParentField).Value).Replace("'", "''"))
        End If
      End If
      ' Empty when there is no ParentField or no matching header field or column.
      Return strParentFilter
    End Function

  End Class
End Namespace
