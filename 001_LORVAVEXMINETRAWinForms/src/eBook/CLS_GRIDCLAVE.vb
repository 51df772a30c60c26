' Adds nothing to its base column; the constructor just forwards nCol and Field to it.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
  Public Class CLS_GRIDCLAVE
    Inherits CLS_GRIDFieldBaseColumn
    
    Public Sub New(nCol As Integer, Field As CLS_Template_Fields)
      MyBase.New(nCol, Field)

    End Sub

  End Class
End Namespace
