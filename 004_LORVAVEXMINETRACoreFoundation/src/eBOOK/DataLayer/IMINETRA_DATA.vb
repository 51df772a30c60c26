' Contract for data objects that Insert and Update, each returning an Integer.
Namespace eBOOK.DataLayer
Public Interface IMINETRA_DATA

    Function Insert() As Integer

    Function Update() As Integer

End Interface
End Namespace
