' Pairs an account name with the DataTable that holds its presentation data. Both are supplied
' together through the constructor and can be replaced afterwards through the properties.
Imports System.Data

 
Namespace eBook
    Public Class DashBoardNavigationInfo
        Private m_AccountName As String = ""
        Private m_PresentationTable As DataTable

        Public Property AccountName() As String
            Get
                Return m_AccountName
            End Get
            Set(ByVal value As String)
                m_AccountName = value
            End Set
        End Property
        Public Property PresentationTable() As DataTable
            Get
                Return m_PresentationTable
            End Get
            Set(ByVal value As DataTable)
                m_PresentationTable = value
            End Set
        End Property
        ''' <summary>
        ''' There is no parameterless constructor, so callers must pass both values. Neither
        ''' argument is checked, so either may be Nothing.
        ''' </summary>
        Public Sub New(ByVal Account_Name As String, ByVal Presentation_Table As DataTable)
            m_AccountName = Account_Name
            m_PresentationTable = Presentation_Table
        End Sub
    End Class

End Namespace
