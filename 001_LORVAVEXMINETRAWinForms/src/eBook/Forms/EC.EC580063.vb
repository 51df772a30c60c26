Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks


Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xEBC580013

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This starts at 0 when the form is created.
    ''' </summary>
    Private SelectedSourceId As Integer = 0
    ''' <summary>
    ''' This is the only business-layer object created with the form. Field initializers run before
    ''' the constructor body, so it already exists when InitializeComponent runs.
    ''' </summary>
    Private m_SubsetBAL As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
    ''' <summary>
    ''' This stays Nothing until it is assigned, so any code that uses it must assign it first or
    ''' check it.
    ''' </summary>
    Private CubeBAL As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
    ''' <summary>
    ''' This also starts as Nothing and needs the same care as the cube object.
    ''' </summary>
    Private SubsetWinForms As LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset

    'Propiedades para especificar el registro que se esta editando y a que se tiene acceso dentro de la forma

    ''' <summary>
    ''' InitializeComponent must run before any code touches the controls, because the editors and
    ''' layout items below are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True, so managed components are released only then
        ' and never from the finalizer. The container stays Nothing if the designer added no
        ' components, which is why it is checked.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must always run, whether or not disposing is True, so that the ribbon form
        ' releases its own handle and resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
