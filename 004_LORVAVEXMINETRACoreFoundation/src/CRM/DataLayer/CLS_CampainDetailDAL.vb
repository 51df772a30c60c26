Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace CRM.DataLayer
''' <summary>
''' Clase donde se encuentran las funciones generales que se tienen
''' en cada método de DAL
''' </summary>
Public Class CLS_CampainDetailDAL
    ''' <summary>
    ''' Public constant, so its value is compiled into any assembly that uses it. Changing it means
    ''' rebuilding those callers.
    ''' </summary>
    Public Const BookName As String = "iCRM_CampainDetail"
End Class
End Namespace
