' Declares Ctrl_MenuItem, an empty class with no members.
Namespace Welravia.Controls
Public Class Ctrl_MenuItem
End Class
End Namespace
