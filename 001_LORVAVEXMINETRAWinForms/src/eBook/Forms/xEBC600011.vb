Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Processes run from a subset: name, program, parameters, whether the data is reloaded after it
''' runs and whether it is shown. On OK Processes holds the list as edited.
''' </summary>
Public Class xEBC600011

    Public Property AllowVariableFilters As Boolean
    Private m_Processes As BindingList(Of CLS_SubsetProcessInfo)

    Public Property Processes As List(Of CLS_SubsetProcessInfo)
        Get
            Return If(m_Processes Is Nothing, New List(Of CLS_SubsetProcessInfo), m_Processes.ToList())
        End Get
        Set(value As List(Of CLS_SubsetProcessInfo))
            m_Processes = New BindingList(Of CLS_SubsetProcessInfo)(If(value, New List(Of CLS_SubsetProcessInfo)).ToList())
        End Set
    End Property

    Private Sub xEBC600011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If m_Processes Is Nothing Then m_Processes = New BindingList(Of CLS_SubsetProcessInfo)
        m_Processes.AllowNew = True
        m_Processes.AllowRemove = True
        ProcessesDataGridView.AllowUserToAddRows = True
        ProcessesDataGridView.AllowUserToDeleteRows = True
        ProcessesDataGridView.DataSource = m_Processes
    End Sub

End Class
End Namespace
