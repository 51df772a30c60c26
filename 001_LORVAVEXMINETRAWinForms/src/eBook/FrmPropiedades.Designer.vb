Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Private daConfig As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
    Private bEnableEvents As Boolean = True
    Private dtAyuda As New System.Data.DataTable("AyudaTemp")

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal Control As CLS_Controles)
        InitializeComponent()
        Ctrl = Control
    End Sub

    Public Sub New(ByVal Control As CLS_Controles, ByVal PanelEncabezado As System.Windows.Forms.Panel)
        InitializeComponent()
        Ctrl = Control
        PnlEncabezado = PanelEncabezado
    End Sub

    Public Sub New(ByVal Control As CLS_Controles, ByVal PanelEncabezado As System.Windows.Forms.Control, ByVal DataGridDetalle As System.Windows.Forms.DataGrid)
        InitializeComponent()
        Ctrl = Control
        PnlEncabezado = PanelEncabezado
        dgDetalle = DataGridDetalle
    End Sub

    Public Sub New(ByVal Columna As CLS_TextBoxColumn)
        InitializeComponent()
        Column = Columna
    End Sub

    Public Sub New(ByVal Columna As CLS_TextBoxColumn, ByVal DataGridDetalle As System.Windows.Forms.DataGrid)
        InitializeComponent()
        Column = Columna
        dgDetalle = DataGridDetalle
    End Sub

    Public Sub New(ByVal Columna As CLS_TextBoxColumn, ByVal PanelEncabezado As System.Windows.Forms.Control, ByVal DataGridDetalle As System.Windows.Forms.DataGrid)
        InitializeComponent()
        Column = Columna
        PnlEncabezado = PanelEncabezado
        dgDetalle = DataGridDetalle
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PnlTexto As System.Windows.Forms.Panel
    Friend WithEvents lblayudaF4 As System.Windows.Forms.Label
    Friend WithEvents lblcampollave As System.Windows.Forms.Label
    Friend WithEvents txtnomCampoTXT As System.Windows.Forms.TextBox
    Friend WithEvents lblnomcampo As System.Windows.Forms.Label
    Friend WithEvents lbltabbinding As System.Windows.Forms.Label
    Friend WithEvents cmbcampollaveTXT As System.Windows.Forms.ComboBox
    Friend WithEvents txtcampofiltroTXT As System.Windows.Forms.TextBox
    Friend WithEvents lblcampofiltro As System.Windows.Forms.Label
    Friend WithEvents lblcampopadre As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PnlClave As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbcampollaveCVE As System.Windows.Forms.ComboBox
    Friend WithEvents txtcampofiltroCVE As System.Windows.Forms.TextBox
    Friend WithEvents txttablabindingCVE As System.Windows.Forms.TextBox
    Friend WithEvents txtayudaCVE As System.Windows.Forms.TextBox
    Friend WithEvents txtnomcampoCVE As System.Windows.Forms.TextBox
    Friend WithEvents txttablapasswordCVE As System.Windows.Forms.TextBox
    Friend WithEvents cmbcampollaveNUM As System.Windows.Forms.ComboBox
    Friend WithEvents txttablabindingNUM As System.Windows.Forms.TextBox
    Friend WithEvents txtnomcampoNUM As System.Windows.Forms.TextBox
    Friend WithEvents PnlFecha As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents PnlNumero As System.Windows.Forms.Panel
    Friend WithEvents cmbvisibleFHA As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcampollaveFHA As System.Windows.Forms.ComboBox

End Class
End Namespace
