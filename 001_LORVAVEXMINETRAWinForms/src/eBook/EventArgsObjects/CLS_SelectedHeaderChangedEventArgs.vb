' Event data for a change of selected header. It carries the pivot grid field and a ColumnGrid
' value.
Imports DevExpress.XtraPivotGrid

Namespace eBook.EventArgsObjects
   Public Class CLS_SelectedHeaderChangedEventArgs
      Inherits EventArgs
      Private m_Field As PivotGridField
      Public Property Field As PivotGridField
         Get
            Return m_Field
         End Get
         Set(value As PivotGridField)
            m_Field = value
         End Set
      End Property
      ''' <summary>
      ''' This auto-implemented property is declared without a type, so it holds an Object.
      ''' </summary>
      Public Property ColumnGrid
   End Class
End Namespace
