' Declares the form's designer-managed fields and its private working state as one part of a
' partial class, so every other part of the class shares them. The DevExpress fields are declared
' WithEvents, so any method elsewhere in the class that names one in a Handles clause is wired to
' whatever instance the field currently holds. The LayoutControl fields host the editors, and the
' LayoutControlItem and EmptySpaceItem fields arrange them in groups. The remaining fields keep a
' document, datasets, configuration objects and integer settings between calls. The xBook import
' alias lets the class refer to that report type by the short name.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports Procnasa.Utils
Imports LORVAVEX.MINETRA.CoreFoundation
Imports xBook = LORVAVEX.MINETRA.CoreFoundation.eBook.ReportObjects.CLS_BookReport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xCRC150510

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles-based event handlers from
    ''' the old instance to the new one, and assigning Nothing detaches them. Friend gives access to
    ''' any code in the same assembly.
    ''' </summary>
    Friend WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A LayoutControl places its child controls through LayoutControlItems inside
    ''' LayoutControlGroups, so each editor's position and caption come from its item rather than
    ''' from the control itself.
    ''' </summary>
    Friend WithEvents CoordinadoraLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ClaveLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TipoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RFCLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GiroLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EjecutivaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CoordinadoraLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ConvenioCentroLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BeneficioCentroLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConvenioValleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BeneficioValleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A SplitterControl lets the user resize the docked controls on either side of it at run time.
    ''' </summary>
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents ContactLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ContactNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactPositionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactEmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactPhoneLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactFaxLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactPhoneExtensionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactFaxExtensionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DatosFiscalesLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RazonSocialLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CalleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NoExteriorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NoInteriorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferenciaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' An EmptySpaceItem takes up layout space without hosting a control, so it pads the group.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ColoniaFiscalLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LocalidadLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MunicipioLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EstadoFiscalLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PaisFiscalLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CodigoPostalFiscalLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AditionalInfoLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TipoMovtoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents VecesAnioLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents VecesMesLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PersonasLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NochesEstanciaPromLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CuartosNocheMesLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NoFolletosLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A LookUpEdit lists rows from a bound data source in a drop-down and exposes the chosen value
    ''' through its EditValue.
    ''' </summary>
    Friend WithEvents ParentCompanyLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ParentCompanyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A BarButtonItem raises ItemClick when the user picks it from a bar or menu.
    ''' </summary>
    Friend WithEvents SendMail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TarifaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CompetenciaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Despite its name, this field is a LayoutControlItem, not an editor. The text editor is the
    ''' separate TarifaTextEdit field.
    ''' </summary>
    Friend WithEvents Tarifa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Class Members"

    ''' <summary>
    ''' These private fields are reachable from every partial part of this class, but not from
    ''' outside it.
    ''' </summary>
    Private ClientDocument As CLS_Book_Document
    Private ContactDataset As CLS_BookDataset
    ''' <summary>
    ''' A Boolean field starts as False until code in the class assigns it.
    ''' </summary>
    Private bContactNewRow As Boolean
    Private RPGeneralConfig As CLS_BookDataset
    Private WelraviaGeneralConfig As CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' Each Integer field below starts at 0, so code that reads one before assigning it gets 0.
    ''' </summary>
    Private RateLetterReport As Integer
    Private RateLetterEmailTemplate As Integer
    Private StatsReportId As Integer
    Private AgreementReport As Integer
    Private AgreementEmailTemplate As Integer
    Private CveReservasEmailTemplate As Integer

    ''' <summary>
    ''' A Public field, unlike the private ones above, can be read and replaced by any code that
    ''' holds a reference to the form. It stays Nothing until something assigns it.
    ''' </summary>
    Public GeneralConfig As CLS_GeneralConfigInfo

#End Region
    ''' <summary>
    ''' This Boolean is a separate field from the SendMail bar button and starts as False.
    ''' </summary>
    Private SendMailBool As Boolean
    ''' <summary>
    ''' Starts at 0 until code in the class assigns it.
    ''' </summary>
    Private m_ClientId As Integer
End Class
