' Partial designer half of a Windows form that declares DevExpress layout items and five grid
' columns, plus private business and entity objects and a public schedule id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xEBD620010

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers on this class bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents AptFieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LblFieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StaFieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResStaFieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResFieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn

#Region "Members"
    ''' <summary>
    ''' These three fields have no initializer here, so they stay Nothing until some code assigns
    ''' them.
    ''' </summary>
    Private SchedulesConfigBal As CLS_eSchedulesConfig_BAL
    Private SchedulesConfigInfo As CLS_eSchedulesConfig_Info
    Private BookBal As CLS_Book
    ''' <summary>
    ''' This auto-implemented property is Public, so outside code can set it, and it reads 0 until
    ''' assigned.
    ''' </summary>
    Public Property ScheduleId As Integer

#End Region
End Class
End Namespace
