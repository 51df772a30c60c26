' Loads SQL script text from the project's embedded resources into public module fields when the
' module is first used. These cover create and upgrade scripts for four databases, two
' stored-procedure scripts and a split-function script; callers read the fields, and nothing here
' runs them.
Namespace CHK_NET.DataLayer
Public Module ModGlobal

    Public eBookCreateDatabaseScript As String = My.Resources.dbeBOOK
    Public PassCreateDatabaseScript As String = My.Resources.dbPASS
    Public WelraviaCreateDatabaseScript As String = My.Resources.dbSTUDER
    Public eBookUpgradeScript As String = My.Resources.SCRIPTGENERAL_EBOOK
    Public PassUpgradeScript As String = My.Resources.SCRIPTGENERAL_PASS
    Public WelraviaUpgradeScript As String = My.Resources.SCRIPTGENERAL_STUDER
    Public SPUpdateRelationalCreateScript As String = My.Resources.usp_CLS_IDRELACIONAL_ACTUALIZAR
    Public SPSaveRelationalCreateScript As String = My.Resources.usp_CLS_IDRELACIONAL_GUARDAR
    Public SplitFunctionCreateScript As String = My.Resources.UTILfn_SPLIT
    Public MinetraCreateDatabaseScript As String = My.Resources.dbMINETRA
    Public MinetraUpgradeScript As String = My.Resources.SCRIPTGENERAL_dbMINETRA

End Module
End Namespace
