' Holds numdoc_bloque as a module-level integer that all code in the eBOOK namespace can share,
' starting at zero.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports LORVAVEX.eBook
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Namespace eBOOK

    Module Documento
        Public numdoc_bloque As Integer
    End Module
End Namespace
