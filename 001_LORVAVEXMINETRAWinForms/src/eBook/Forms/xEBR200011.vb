Namespace eBook.Forms
''' <summary>
''' Asks how a report is created or edited: with the basic wizard or the advanced editor
''' (CreateReport1.rdbBasic / rdbAdvanced).
''' </summary>
Public Class xEBR200011
End Class
End Namespace
