Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK

    ''' <summary>
    ''' The data access that the eBOOK screens share on the system database (frmAyudaNiveles reads
    ''' it as Configuracion.daConfig).
    ''' </summary>
    Module Configuracion
        Public daConfig As New CLS_DATA(CONFIG.SystemConnectionString)
    End Module
End Namespace
