' Displays a DataTable handed in by the caller in a grid, binding it the first time the form is
' activated.
Imports System.Data
Imports PROCNASA

Public Class EC500000
    Inherits PROCNASA.Forms.Generic.FRM_EBook_Grl1

    Private _dtSource As DataTable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public WriteOnly Property DTSOURCE() As DataTable
        Set(ByVal Value As DataTable)
            _dtSource = Value
        End Set
    End Property

    Private Sub EC500000_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bInicio Then

            bInicio = False

            ' DTSOURCE must be set before the first activation, because a table assigned later is
            ' never bound.
            DataGrid1.DataSource = _dtSource

        End If
    End Sub
End Class
