' A progress form that binds its message label's Text and its progress bar's EditValue to the
' Message and Value columns of a progress table passed to the constructor.
Imports LORVAVEX.EVRERA.Data

Public Class xFrmProgress
#Region "Properties"
#Region "Private"
    Protected m_ProgressTable As GeneralTables.ProgressTableDataTable
#End Region

#Region "Public"
    Public Property ProgressTable() As GeneralTables.ProgressTableDataTable
        Get
            Return Me.m_ProgressTable
        End Get
        Set(ByVal value As GeneralTables.ProgressTableDataTable)
            Me.m_ProgressTable = value
        End Set
    End Property
#End Region
#End Region

#Region "Constructor"
    Public Sub New(ByVal pProgressTable As GeneralTables.ProgressTableDataTable)
        'Esta llamada es exigida por el diseñador.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.m_ProgressTable = pProgressTable
        ' A Nothing argument becomes an empty table, so the bindings made in Load still have a
        ' data source.
        If ProgressTable Is Nothing Then Me.ProgressTable = New GeneralTables.ProgressTableDataTable()
    End Sub
#End Region

#Region "Events"
    Private Sub xFrmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These bindings hold the table present at Load, so setting ProgressTable afterwards does
        ' not rebind the controls.
        Me.MessageLabelControl.DataBindings.Add("Text", Me.ProgressTable, "Message")
        Me.ProgressBarControl1.DataBindings.Add("EditValue", Me.ProgressTable, "Value")
    End Sub
#End Region
End Class
