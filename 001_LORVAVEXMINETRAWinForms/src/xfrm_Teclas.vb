' Designer-generated partial of a ribbon-based Windows form that declares the component container
' the Windows Form Designer requires, along with a Form-typed field.
Imports MinetraLogic
Imports MinetraData
Imports MinetraCore
Imports DevExpress.XtraBars
Imports MinetraLogic.CLS_MantenimientoMenuMinetra

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xfrm_Teclas
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private frm As System.Windows.Forms.Form
End Class
