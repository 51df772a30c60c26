''' <summary>
''' Numbers of the standard permissions of a capture screen, as CLS_PERMISOS.HasPermission reads
''' them: add, edit, delete, read only (view), and export/print (the fifth).
''' </summary>
Public Enum Permissions
    bitAdd = 0
    bitEdit = 1
    bitDelete = 2
    bitView = 3
    bitAdditional5 = 4
End Enum
