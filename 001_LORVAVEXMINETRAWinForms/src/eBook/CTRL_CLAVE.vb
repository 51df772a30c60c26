Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
''' <summary>
''' Control for CLAVE fields: a key typed, or picked from the field's help with F4 or a double-click
''' (both handled by CTRL_BASE), filtered by its parent field.
''' </summary>
Public Class CTRL_CLAVE
    Inherits CTRL_BASE

    Public Sub New(ByVal Field As CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        m_objField = Field
    End Sub

End Class
End Namespace
