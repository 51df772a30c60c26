Namespace Classes
''' <summary>
''' What users, groups and positions share: a level, the days of the month and hours in which they
''' may work, the weekdays (DIAS, one character per day from Monday, a blank meaning not allowed)
''' and their permissions.
''' </summary>
<Serializable()> Public Class CLS_ELEMENTO

    Protected m_ID As Integer
    Protected m_NIVEL As Integer = 99
    Protected m_DIAINI As Integer = 1
    Protected m_DIAFIN As Integer = 31
    Protected m_DIAS As String = "       "
    Protected m_HORAINI As Date
    Protected m_HORAFIN As Date
    Protected m_EMAIL As String = ""
    Protected m_LUNES As Boolean
    Protected m_MARTES As Boolean
    Protected m_MIERCOLES As Boolean
    Protected m_JUEVES As Boolean
    Protected m_VIERNES As Boolean
    Protected m_SABADO As Boolean
    Protected m_DOMINGO As Boolean
    Protected m_PERMISOS As New CLS_PERMISOS

    Public Property ID As Integer
        Get
            Return m_ID
        End Get
        Set(value As Integer)
            m_ID = value
        End Set
    End Property
    ''' <summary>
    ''' 1 is an administrator; any other level is a plain user.
    ''' </summary>
    Public Property Nivel As Integer
        Get
            Return m_NIVEL
        End Get
        Set(value As Integer)
            m_NIVEL = value
        End Set
    End Property
    Public Property DiaInicio As Integer
        Get
            Return m_DIAINI
        End Get
        Set(value As Integer)
            m_DIAINI = value
        End Set
    End Property
    Public Property DiaFin As Integer
        Get
            Return m_DIAFIN
        End Get
        Set(value As Integer)
            m_DIAFIN = value
        End Set
    End Property
    Public Property HoraInicial As Integer
        Get
            Return m_HORAINI.Hour
        End Get
        Set(value As Integer)
            m_HORAINI = New Date(1, 1, 1, value, m_HORAINI.Minute, 0)
        End Set
    End Property
    Public Property MinutoInicial As Integer
        Get
            Return m_HORAINI.Minute
        End Get
        Set(value As Integer)
            m_HORAINI = New Date(1, 1, 1, m_HORAINI.Hour, value, 0)
        End Set
    End Property
    Public Property HoraFinal As Integer
        Get
            Return m_HORAFIN.Hour
        End Get
        Set(value As Integer)
            m_HORAFIN = New Date(1, 1, 1, value, m_HORAFIN.Minute, 0)
        End Set
    End Property
    Public Property MinutoFinal As Integer
        Get
            Return m_HORAFIN.Minute
        End Get
        Set(value As Integer)
            m_HORAFIN = New Date(1, 1, 1, m_HORAFIN.Hour, value, 0)
        End Set
    End Property
    Public Property Correo As String
        Get
            Return m_EMAIL
        End Get
        Set(value As String)
            m_EMAIL = value
        End Set
    End Property

    Public Property Lunes As Boolean
        Get
            Return m_LUNES
        End Get
        Set(value As Boolean)
            m_LUNES = value : SetDia(1, value)
        End Set
    End Property
    Public Property Martes As Boolean
        Get
            Return m_MARTES
        End Get
        Set(value As Boolean)
            m_MARTES = value : SetDia(2, value)
        End Set
    End Property
    Public Property Miercoles As Boolean
        Get
            Return m_MIERCOLES
        End Get
        Set(value As Boolean)
            m_MIERCOLES = value : SetDia(3, value)
        End Set
    End Property
    Public Property Jueves As Boolean
        Get
            Return m_JUEVES
        End Get
        Set(value As Boolean)
            m_JUEVES = value : SetDia(4, value)
        End Set
    End Property
    Public Property Viernes As Boolean
        Get
            Return m_VIERNES
        End Get
        Set(value As Boolean)
            m_VIERNES = value : SetDia(5, value)
        End Set
    End Property
    Public Property Sabado As Boolean
        Get
            Return m_SABADO
        End Get
        Set(value As Boolean)
            m_SABADO = value : SetDia(6, value)
        End Set
    End Property
    Public Property Domingo As Boolean
        Get
            Return m_DOMINGO
        End Get
        Set(value As Boolean)
            m_DOMINGO = value : SetDia(7, value)
        End Set
    End Property

    ''' <summary>
    ''' Marks a weekday (1 = Monday) in DIAS with an X, or clears it with a blank.
    ''' </summary>
    Private Sub SetDia(ByVal Dia As Integer, ByVal Permitido As Boolean)
        Dim dias As Char() = If(m_DIAS, "").PadRight(7).ToCharArray
        dias(Dia - 1) = If(Permitido, "X"c, " "c)
        m_DIAS = New String(dias)
    End Sub

    ''' <summary>
    ''' Reads the weekday flags from DIAS.
    ''' </summary>
    Protected Sub SetDiasFromString()
        Dim dias As String = If(m_DIAS, "").PadRight(7)
        m_LUNES = dias(0) <> " "c
        m_MARTES = dias(1) <> " "c
        m_MIERCOLES = dias(2) <> " "c
        m_JUEVES = dias(3) <> " "c
        m_VIERNES = dias(4) <> " "c
        m_SABADO = dias(5) <> " "c
        m_DOMINGO = dias(6) <> " "c
    End Sub

    ''' <summary>
    ''' Permissions in the running system; indexed directly, as in Permisos(5).
    ''' </summary>
    Public Property Permisos As CLS_PERMISOS
        Get
            Return m_PERMISOS
        End Get
        Set(value As CLS_PERMISOS)
            m_PERMISOS = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the schedule columns shared by dbTABPASS, dbGROUPS and dbTABPUESS; NULL columns get
    ''' level 99, days 1 to 31, hours 00:00 and no weekday.
    ''' </summary>
    Protected Sub ReadSchedule(ByVal row As DataRow)
        m_NIVEL = If(IsDBNull(Field(row, "NIVEL")), 99, CInt(Field(row, "NIVEL")))
        m_DIAINI = If(IsDBNull(Field(row, "DIAINI")), 1, CInt(Field(row, "DIAINI")))
        m_DIAFIN = If(IsDBNull(Field(row, "DIAFIN")), 31, CInt(Field(row, "DIAFIN")))
        m_HORAINI = ToHour(Field(row, "HORAINI"))
        m_HORAFIN = ToHour(Field(row, "HORAFIN"))
        m_DIAS = If(IsDBNull(Field(row, "DIAS")), "       ", Field(row, "DIAS").ToString)
        SetDiasFromString()
    End Sub

    ''' <summary>
    ''' The value of a column, or DBNull when the row has no such column.
    ''' </summary>
    Protected Shared Function Field(ByVal row As DataRow, ByVal column As String) As Object
        If Not row.Table.Columns.Contains(column) Then Return DBNull.Value
        Return row(column)
    End Function

    Protected Shared Function ToHour(ByVal value As Object) As Date
        If IsDBNull(value) OrElse Not IsDate(value) Then Return Nothing
        Dim d As Date = CDate(value)
        Return New Date(1, 1, 1, d.Hour, d.Minute, d.Second)
    End Function

End Class
End Namespace
