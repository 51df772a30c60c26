' Declares the private state of the partial form class FrmPropiedades: a component container,
' control and grid references, five strings, a DataTable and three Boolean flags.
Imports LORVAVEX.MINETRA.WinPresentation
Imports LORVAVEX.MINETRA.Data
Imports LORVAVEX.EVRERA.DataAccess
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Namespace eBook
Partial Public Class FrmPropiedades

    Private components As System.ComponentModel.IContainer

    Dim Ctrl As CLS_Controles
    Dim Column As CLS_TextBoxColumn
    Dim PnlEncabezado As Control
    Dim dgDetalle As DataGrid
    ''' <summary>
    ''' This is the only Public field, so code outside the class can reach this control.
    ''' </summary>
    Public PnlParaNumero As Control
    Dim Servidor As String
    Dim BaseDatos As String
    Dim Usuario As String
    Dim Password As String
    Dim TipoBD As String
    Dim bSalir As Boolean
    Dim dtLLAVES As DataTable
    ''' <summary>
    ''' Both flags share one declaration and start False until assigned.
    ''' </summary>
    Dim esVista_, esVirtual_ As Boolean

End Class
End Namespace
