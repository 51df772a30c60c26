''' <summary>
''' Base of the field controls laid out on the header pages of the template designer
''' (xEBC100014): the pages are walked as a list of these.
''' </summary>
Public Class CLS_CoreUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl
End Class
