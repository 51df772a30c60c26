Namespace eBook
Partial Public Class FrmPropiedades

    Friend WithEvents txttablabindingFHA As System.Windows.Forms.TextBox
    Friend WithEvents txtdescripcionFHA As System.Windows.Forms.TextBox
    Friend WithEvents txttabindexFHA As System.Windows.Forms.TextBox
    Friend WithEvents txtnomCampoFHA As System.Windows.Forms.TextBox
    Friend WithEvents cmbcampopadreTXT As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcampopadreCVE As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPasswordCVE As System.Windows.Forms.ComboBox
    Friend WithEvents txtTablaBindingTXT As System.Windows.Forms.TextBox
    Friend WithEvents txtayudaTXT As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmbwebservice As System.Windows.Forms.ComboBox
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents txtformula As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbunicoCVE As System.Windows.Forms.ComboBox
    Friend WithEvents cmbunicoTXT As System.Windows.Forms.ComboBox
    Friend WithEvents cmbmultiple As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtordencalculo As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmbSoloLecturaFHA As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cmbRelacionalCVE As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cmbRelacionalFHA As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cmbRelacionalTXT As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtNombreFHA As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtDocumentacionFHA As System.Windows.Forms.TextBox
    Friend WithEvents pnlImportacionCVE As System.Windows.Forms.Panel
    Friend WithEvents pnlCamposRelacionadosCVE As System.Windows.Forms.Panel
    Friend WithEvents pnlConfiguracionPassCVE As System.Windows.Forms.Panel
    Friend WithEvents pnlImportacionFHA As System.Windows.Forms.Panel
    Friend WithEvents pnlCalculos As System.Windows.Forms.Panel
    Friend WithEvents pnlImportacionNUM As System.Windows.Forms.Panel
    Friend WithEvents pnlImportacionTXT As System.Windows.Forms.Panel
    Friend WithEvents pnlCamposRelacionadosTXT As System.Windows.Forms.Panel
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cmbLlaveBookFHA As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtValidaEspNUM As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents pnlFuncionesEspNUM As System.Windows.Forms.Panel
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtFuncionEspNUM As System.Windows.Forms.TextBox
    Friend WithEvents pnlFuncionesEspTXT As System.Windows.Forms.Panel
End Class
End Namespace
