' Holds one user's id, login, name, boss id and depth in a hierarchy, and renders the user as an
' indented name for display. The constructor assigns each value through the public properties,
' which store it unchanged without validation.
Namespace ABCP
    Public Class UserTreeInfo
        Private m_Id As Integer
        Private m_Login As String
        Private m_Name As String
        ''' <summary>
        ''' Stores the boss's Id as given. Nothing in this class checks that it matches an existing
        ''' user.
        ''' </summary>
        Private m_BossId As Integer
        ''' <summary>
        ''' Depth in the hierarchy. Within this class only ToString reads it, to set the
        ''' indentation.
        ''' </summary>
        Private m_Level As Integer
        Public Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
            Set(ByVal value As Integer)
                Me.m_Id = value
            End Set
        End Property
        Public Property Login() As String
            Get
                Return Me.m_Login
            End Get
            Set(ByVal value As String)
                Me.m_Login = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return Me.m_Name
            End Get
            Set(ByVal value As String)
                Me.m_Name = value
            End Set
        End Property
        Public Property BossId() As Integer
            Get
                Return Me.m_BossId
            End Get
            Set(value As Integer)
                Me.m_BossId = value
            End Set
        End Property
        Public Property Level() As Integer
            Get
                Return Me.m_Level
            End Get
            Set(value As Integer)
                Me.m_Level = value
            End Set
        End Property
        Public Sub New(ByVal UserId As Integer,
                       ByVal UserLogin As String,
                       ByVal UserName As String,
                       ByVal UserBossId As Integer,
                       ByVal UserLevel As Integer)
            Me.Id = UserId
            Me.Login = UserLogin
            Me.Name = UserName
            Me.BossId = UserBossId
            Me.Level = UserLevel
        End Sub
        ''' <summary>
        ''' Indents the name by five spaces per Level, so entries listed in order show their
        ''' nesting. For example, Level 2 and Name "Ops" give ten spaces followed by "Ops". A
        ''' negative Level makes Space throw an ArgumentException.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("{0}{1}",
                                 Space(5 * Level),
                                 Me.Name)
        End Function
    End Class
End Namespace
