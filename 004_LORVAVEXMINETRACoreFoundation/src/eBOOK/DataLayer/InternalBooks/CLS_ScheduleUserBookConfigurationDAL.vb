Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Drawing
Imports System.Windows.Forms

Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Reads and writes the agenda display settings held in the book "iScheduleUserConfig". Only
    ''' one row of it is ever read.
    ''' </summary>
    Public Class CLS_ScheduleUserBookConfigurationDAL

        ''' <summary>
        ''' Nombre del Libro
        ''' </summary>
        Public Const BookName As String = "iScheduleUserConfig"

        ''' <summary>
        ''' Obtiene el objeto entidad CLS_ScheduleUserConfigurationInfo
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject() As CLS_ScheduleUserConfigurationInfo
            ' Stays Nothing when no row has num_Doc > 0 or when anything below fails. Callers must
            ' handle a Nothing result.
            Dim oRtn As CLS_ScheduleUserConfigurationInfo = Nothing
            Try
                Dim dt As DataTable
                Dim sqlQuery As String = ""
                Dim oMaestra As New DataLayer.CLS_MAESTRA
                Dim TableName = oMaestra.GetHeaderTableName(BookName)
                ' The physical table name comes from GetHeaderTableName, not from BookName
                ' directly. Only the first returned row is used.
                sqlQuery = String.Format("SELECT * FROM {0} WHERE num_Doc > 0", TableName)
                dt = SqlHelper.ExecuteDatatable(sqlQuery, CONFIG.CONN_STRING_BOOK)
                If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                    Dim dr As DataRow = dt.Rows(0)
                    Dim ScheduleConfigInfo As New CLS_ScheduleUserConfigurationInfo
                    With ScheduleConfigInfo
                        ' There is no null check on the hours. A DBNull column gives an empty
                        ' string through ToString rather than leaving the property alone.
                        .InitialHour = dr.Item("HINI").ToString.Trim
                        .FinalHour = dr.Item("HFIN").ToString.Trim
                        ' Null columns skip the assignment, so the property keeps whatever default
                        ' the entity object has. Values are taken through implicit conversion from
                        ' the column's type.
                        If (Not IsDBNull(dr.Item("INTER"))) Then .Interval = dr.Item("INTER")
                        If (Not IsDBNull(dr.Item("DANT"))) Then .AnticipationDays = dr.Item("DANT")
                        If (Not IsDBNull(dr.Item("PVEN"))) Then .ViewExpiredActivities = dr.Item("PVEN")
                        ' Colours are stored as the text of the signed ARGB integer that Insert
                        ' and Update write with ToArgb. For example, opaque red is ToArgb =
                        ' -65536, stored as "-65536", and FromArgb(-65536) gives alpha 255, red
                        ' 255. Text that is not a whole number throws, and the whole load then
                        ' returns Nothing.
                        If (Not IsDBNull(dr.Item("CFONC"))) Then .BackgroundCancelledColor = Color.FromArgb(dr.Item("CFONC").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CFON"))) Then .BackgroundColor = Color.FromArgb(dr.Item("CFON").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CFONT"))) Then .BackgroundFinishedColor = Color.FromArgb(dr.Item("CFONT").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CFONP"))) Then .BackgroundInProcessColor = Color.FromArgb(dr.Item("CFONP").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CDURC"))) Then .DurationCancelledColor = Color.FromArgb(dr.Item("CDURC").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CDUR"))) Then .DurationColor = Color.FromArgb(dr.Item("CDUR").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CDURT"))) Then .DurationFinishedColor = Color.FromArgb(dr.Item("CDURT").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CDURP"))) Then .DurationInProcessColor = Color.FromArgb(dr.Item("CDURP").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CTEXC"))) Then .TextCancelledColor = Color.FromArgb(dr.Item("CTEXC").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CTEX"))) Then .TextColor = Color.FromArgb(dr.Item("CTEX").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CTEXT"))) Then .TextFinishedColor = Color.FromArgb(dr.Item("CTEXT").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CTEXP"))) Then .TextInProcessColor = Color.FromArgb(dr.Item("CTEXP").ToString.Trim)
                        ' The "F" (Finalizado) colours are kept separately from the "T"
                        ' (Terminada) colours. Both sets are read here and written in Insert and
                        ' Update.
                        If (Not IsDBNull(dr.Item("CFONF"))) Then .BackgroundFinalizadoColor = Color.FromArgb(dr.Item("CFONF").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CDURF"))) Then .DurationFinalizadoColor = Color.FromArgb(dr.Item("CDURF").ToString.Trim)
                        If (Not IsDBNull(dr.Item("CTEXF"))) Then .TextFinalizadoColor = Color.FromArgb(dr.Item("CTEXF").ToString.Trim)

                        If (Not IsDBNull(dr.Item("GroupType"))) Then .GroupType = dr.Item("GroupType")
                        If (Not IsDBNull(dr.Item("ActiveViewType"))) Then .ActiveViewType = dr.Item("ActiveViewType")

                        ' The object is only handed back after every column has been read. A
                        ' failure part way through gives Nothing, never a partly filled object.
                        oRtn = ScheduleConfigInfo
                    End With
                End If
            Catch ex As Exception
                ' Any failure, including a missing column, is shown to the user and swallowed
                ' instead of being thrown. This differs from Insert and Update, which let the
                ' exception reach the caller.
                MessageBox.Show("CLS_ScheduleUserBookConfigurationDAL.GetEntityObject: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            Return oRtn
        End Function

        ''' <summary>
        ''' Inserta un registro de Agenda en la base de datos 
        ''' </summary>
        ''' <param name="ScheduleConfigInfo">Objeto que se desea insertar</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal ScheduleConfigInfo As CLS_ScheduleUserConfigurationInfo) As Integer
            ' The column names here must stay the same as those read in GetEntityObject and
            ' written in Update, or a saved value will not load back.
            Try
                Dim Campos As New List(Of CLS_FieldValues)
                With ScheduleConfigInfo
                    Campos.Add(New CLS_FieldValues("HINI", .InitialHour, DataLayer.ModEnums.FieldType.Texto))                                         'Hora de inicio
                    Campos.Add(New CLS_FieldValues("HFIN", .FinalHour, DataLayer.ModEnums.FieldType.Texto))                                          'Hora de Finalizacion
                    ' Interval, AnticipationDays and ViewExpiredActivities are sent as Texto even
                    ' though GetEntityObject reads them without a string conversion.
                    Campos.Add(New CLS_FieldValues("INTER", .Interval, DataLayer.ModEnums.FieldType.Texto))                                          'Intervalo de Tiempo
                    Campos.Add(New CLS_FieldValues("DANT", .AnticipationDays, DataLayer.ModEnums.FieldType.Texto))                                   'Cantidad de dias de anticipacion
                    Campos.Add(New CLS_FieldValues("PVEN", .ViewExpiredActivities, DataLayer.ModEnums.FieldType.Texto))                              'Presentar actividades Vencidas
                    ' ToArgb gives the signed integer that GetEntityObject turns back into a
                    ' colour with FromArgb. A colour chosen by name is therefore saved only as its
                    ' ARGB value.
                    Campos.Add(New CLS_FieldValues("CDUR", .DurationColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                               'Color de la letra de la duracion
                    Campos.Add(New CLS_FieldValues("CTEX", .TextColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                                  'Color de la letra
                    Campos.Add(New CLS_FieldValues("CFON", .BackgroundColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                            'Color del Fondo
                    Campos.Add(New CLS_FieldValues("CDURP", .DurationInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                    'Color de la letra de la duracion en Proceso
                    Campos.Add(New CLS_FieldValues("CTEXP", .TextInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                       'Color de la letra en Proceso
                    Campos.Add(New CLS_FieldValues("CFONP", .BackgroundInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                  'Color del Fondo en Proceso
                    Campos.Add(New CLS_FieldValues("CDURT", .DurationFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                     'Color de la letra de la duracion Terminada
                    Campos.Add(New CLS_FieldValues("CTEXT", .TextFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                         'Color de la letra Terminada
                    Campos.Add(New CLS_FieldValues("CFONT", .BackgroundFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                   'Color del Fondo Terminada
                    Campos.Add(New CLS_FieldValues("CDURC", .DurationCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                    'Color de la letra de la duracion Cancelado o Anulado
                    Campos.Add(New CLS_FieldValues("CTEXC", .TextCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                        'Color de la letra Cancelado o Anulado
                    Campos.Add(New CLS_FieldValues("CFONC", .BackgroundCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                  'Color del Fondo Cancelado o Anulado
                    Campos.Add(New CLS_FieldValues("CDURF", .DurationFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                   'Color de la letra de la duracion Finalizado
                    Campos.Add(New CLS_FieldValues("CTEXF", .TextFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                       'Color de la letra Finalizado
                    Campos.Add(New CLS_FieldValues("CFONF", .BackgroundFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                 'Color del Fondo Finalizado
                    ' GroupType and ActiveViewType are the only fields sent as Numero.
                    Campos.Add(New CLS_FieldValues("GroupType", .GroupType, DataLayer.ModEnums.FieldType.Numero))                                   'GroupType
                    Campos.Add(New CLS_FieldValues("ActiveViewType", .ActiveViewType, DataLayer.ModEnums.FieldType.Numero))                         'ActiveViewType
                End With
                ' The value from InsertinBook is passed back unchanged.
                Return Functions.InsertinBook(BookName, Campos, Nothing, CONFIG.CONN_STRING_BOOK)
            Catch ex As Exception
                ' The error is written to the console and then thrown again to the caller.
                Console.WriteLine(String.Format("CLS_ScheduleConfigDAL.Insert: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Actualiza los datos de configuracion del usuario
        ''' </summary>
        ''' <param name="ScheduleConfigInfo">Objeto con los atributos a actualizar</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal ScheduleConfigInfo As CLS_ScheduleUserConfigurationInfo) As Integer
            ' There is no Try block here, so any exception from building the list or from
            ' UpdateinBook reaches the caller directly. The list must match the one in Insert
            ' field for field.
            Dim Campos As New List(Of CLS_FieldValues)
            With ScheduleConfigInfo
                Campos.Add(New CLS_FieldValues("HINI", .InitialHour, DataLayer.ModEnums.FieldType.Texto))                                       'Hora de inicio
                Campos.Add(New CLS_FieldValues("HFIN", .FinalHour, DataLayer.ModEnums.FieldType.Texto))                                        'Hora de Finalizacion
                Campos.Add(New CLS_FieldValues("INTER", .Interval, DataLayer.ModEnums.FieldType.Texto))                                        'Intervalo de Tiempo
                Campos.Add(New CLS_FieldValues("DANT", .AnticipationDays, DataLayer.ModEnums.FieldType.Texto))                                 'Cantidad de dias de anticipacion
                Campos.Add(New CLS_FieldValues("PVEN", .ViewExpiredActivities, DataLayer.ModEnums.FieldType.Texto))                            'Presentar actividades Vencidas
                Campos.Add(New CLS_FieldValues("CDUR", .DurationColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                             'Color de la letra de la duracion
                Campos.Add(New CLS_FieldValues("CTEX", .TextColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                                'Color de la letra
                Campos.Add(New CLS_FieldValues("CFON", .BackgroundColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                          'Color del Fondo
                Campos.Add(New CLS_FieldValues("CDURP", .DurationInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                  'Color de la letra de la duracion en Proceso
                Campos.Add(New CLS_FieldValues("CTEXP", .TextInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                     'Color de la letra en Proceso
                Campos.Add(New CLS_FieldValues("CFONP", .BackgroundInProcessColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                'Color del Fondo en Proceso
                Campos.Add(New CLS_FieldValues("CDURT", .DurationFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                   'Color de la letra de la duracion Terminada
                Campos.Add(New CLS_FieldValues("CTEXT", .TextFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                       'Color de la letra Terminada
                Campos.Add(New CLS_FieldValues("CFONT", .BackgroundFinishedColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                 'Color del Fondo Terminada
                Campos.Add(New CLS_FieldValues("CDURC", .DurationCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                  'Color de la letra de la duracion Cancelado o Anulado
                Campos.Add(New CLS_FieldValues("CTEXC", .TextCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                      'Color de la letra Cancelado o Anulado
                Campos.Add(New CLS_FieldValues("CFONC", .BackgroundCancelledColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                'Color del Fondo Cancelado o Anulado
                Campos.Add(New CLS_FieldValues("CDURF", .DurationFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                  'Color de la letra de la duracion Finalizado
                Campos.Add(New CLS_FieldValues("CTEXF", .TextFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                      'Color de la letra Finalizado
                Campos.Add(New CLS_FieldValues("CFONF", .BackgroundFinalizadoColor.ToArgb, DataLayer.ModEnums.FieldType.Texto))                'Color del Fondo Finalizado
                Campos.Add(New CLS_FieldValues("GroupType", .GroupType, DataLayer.ModEnums.FieldType.Numero))                                  'GroupType
                Campos.Add(New CLS_FieldValues("ActiveViewType", .ActiveViewType, DataLayer.ModEnums.FieldType.Numero))                        'ActiveViewType
            End With
            ' Writes through CONN_STRING_BOOK, the same connection GetEntityObject reads from.
            Return Functions.UpdateinBook(BookName, Campos, Nothing, 1, CONFIG.CONN_STRING_BOOK)
        End Function

    End Class
End Namespace
