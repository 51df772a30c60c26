' Event data that carries the account name for a dashboard drill-down. The parameterless
' constructor leaves the name as an empty string.
Namespace eBook
	Public Class DashBoardDrillDownEventArgs
		Inherits EventArgs

		Private m_AccountName As String = ""
		Public Property AccountName() As String
			Get
				Return m_AccountName
			End Get
			Set(ByVal value As String)
				m_AccountName = value
			End Set
		End Property

		Public Sub New()

		End Sub
		Public Sub New(ByVal Account_Name As String)
			m_AccountName = Account_Name
		End Sub
	End Class

End Namespace
