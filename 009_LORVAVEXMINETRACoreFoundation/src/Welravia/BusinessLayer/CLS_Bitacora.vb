Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.BusinessLayer
    ''' <summary>
    ''' The system log (dbBITACORA) for the program's own code: each entry is stamped with this
    ''' machine's name.
    ''' </summary>
    Public Class CLS_Bitacora
        Private ReadOnly m_Bitacora As New DataLayer.CLS_Bitacora

        Public Function PushBitacora(ByVal UserId As Integer, ByVal LogType As CLS_BitacoraInfo.eType, ByVal LogMessage As String) As Integer
            Return m_Bitacora.PushBitacora(UserId, LogType, LogMessage, Environment.MachineName)
        End Function

        Public Function GetBitacora(ByVal InitialDate As Date, ByVal FinalDate As Date, ByVal LogType As CLS_BitacoraInfo.eType, ByVal Message As String) As List(Of CLS_BitacoraInfo)
            Return m_Bitacora.GetBitacora(InitialDate, FinalDate, LogType, Message)
        End Function
    End Class
End Namespace
