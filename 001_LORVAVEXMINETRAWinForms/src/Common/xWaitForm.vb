Namespace Common.Forms
''' <summary>
''' Shown while a stored procedure of a menu option runs, and closed by the caller when it ends.
''' </summary>
Public Class xWaitForm
End Class
End Namespace
