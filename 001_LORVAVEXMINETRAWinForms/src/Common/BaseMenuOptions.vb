' Abstract base for menu actions that holds an option key, a parameter list and the owning form,
' and leaves the action itself to PerformOption in subclasses. FormIsAlreadyOpen lets a subclass
' check the parent's MDI children before opening a form.
Imports System.Windows.Forms

Namespace Common

    Public MustInherit Class BaseMenuOptions
        Protected m_OptionKeys As String = ""
        Protected m_ParameterList As List(Of String)
        Protected m_ParentForm As Form

        Public Property OptionKeys() As String
            Get
                Return m_OptionKeys
            End Get
            Set(ByVal value As String)
                m_OptionKeys = value
            End Set
        End Property

        Public Property ParameterList() As List(Of String)
            Get
                ' The getter never returns Nothing; a list set to Nothing is replaced by a new
                ' empty list on the next read.
                If m_ParameterList Is Nothing Then m_ParameterList = New List(Of String)
                Return m_ParameterList
            End Get
            Set(ByVal value As List(Of String))
                If m_ParameterList Is Nothing Then m_ParameterList = New List(Of String)
                m_ParameterList = value
            End Set
        End Property

        Public Property ParentForm() As Form
            Get
                Return m_ParentForm
            End Get
            Set(ByVal value As Form)
                m_ParentForm = value
            End Set
        End Property

        Public Sub New(MenuOptionKeys As String)
            m_OptionKeys = MenuOptionKeys
        End Sub

        Public MustOverride Sub PerformOption()

        ''' <summary>
        ''' Only xEBC110014 forms need a matching BookId, so books 5 and 7 can be open together; any
        ''' other form matches on runtime type alone. With no match, the result is the default
        ''' False.
        ''' </summary>
        Protected Overridable Function FormIsAlreadyOpen(ParentForm As Form, Form As Object) As Boolean

            Try
                For Each xControl As Object In ParentForm.MdiChildren
                    If GetType(eBook.xEBC110014).Equals(Form.GetType) AndAlso GetType(eBook.xEBC110014).Equals(xControl.GetType) Then
                        If CType(Form, eBook.xEBC110014).BookId = CType(xControl, eBook.xEBC110014).BookId Then
                            Return True
                        End If
                    ElseIf xControl.GetType.Equals(Form.GetType) Then
                        Return True
                    End If
                Next

            Catch ex As System.Exception
                ' Any exception, such as a Nothing ParentForm, shows a message and yields False.
                MessageBox.Show($"FormIsAlreadyOpen: {ex.Message}")
            End Try

        End Function

    End Class

End Namespace
