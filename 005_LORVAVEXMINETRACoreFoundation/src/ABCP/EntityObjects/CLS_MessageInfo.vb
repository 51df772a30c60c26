' Holds one message, flag, mail or notification between users as plain properties, with its type
' and read status kept as enums.
Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A message, flag or notification between users (dbMENSAJES).
    ''' </summary>
    Public Class CLS_MessageInfo

        ''' <summary>
        ''' All is 0, so a new instance's MessageType is All until it is set.
        ''' </summary>
        Public Enum eMessageType
            All = 0
            Mensaje = 1
            Flag = 2
            Mail = 3
            Notification = 4
        End Enum

        ''' <summary>
        ''' Nuevo and Unread share the value 0, so either name matches the same status, and a new
        ''' instance starts at that status.
        ''' </summary>
        Public Enum eStatus
            Nuevo = 0
            Unread = 0
            Recorded = 1
            Read = 2
        End Enum

        Public Property Id As Integer
        Public Property MessageType As eMessageType
        Public Property Status As eStatus
        Public Property SenderId As Integer
        ''' <summary>
        ''' These string properties start as empty strings rather than Nothing.
        ''' </summary>
        Public Property SenderName As String = ""
        Public Property DestinationId As Integer
        Public Property DestinoMails As String = ""
        Public Property Asunto As String = ""
        Public Property Message As String = ""
        Public Property HTMLField As String = ""
        Public Property Ubicacion As String = ""
        Public Property CreationDate As Date
        Public Property CreationHour As String = ""
        Public Property InitialDate As Date
        Public Property FinalDate As Date
        Public Property NeedReadConfirmation As Boolean
        Public Property IdConfirmationMessage As Integer
        Public Property ScheduleCode As String = ""
        Public Property ActivityId As Long

    End Class
End Namespace
