Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.CoreFoundation.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Accountant_WorkPlace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Accountant_WorkPlace", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property Bancos() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Bancos", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Clipboard_Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clipboard_Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Clipboard_Edit_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clipboard_Edit_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Clipboard_Restricted() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clipboard_Restricted", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property codigopostal() As String
            Get
                Return ResourceManager.GetString("codigopostal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property colonias() As String
            Get
                Return ResourceManager.GetString("colonias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Contact() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Contact", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property estados() As String
            Get
                Return ResourceManager.GetString("estados", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property firmasgenerales() As String
            Get
                Return ResourceManager.GetString("firmasgenerales", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property firmasporrealizar() As String
            Get
                Return ResourceManager.GetString("firmasporrealizar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property firmasporrealizar1_1() As String
            Get
                Return ResourceManager.GetString("firmasporrealizar1_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property firmasporrealizar1_2() As String
            Get
                Return ResourceManager.GetString("firmasporrealizar1_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property firmasrealizadas() As String
            Get
                Return ResourceManager.GetString("firmasrealizadas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property HistorialDeFirmas_V002() As String
            Get
                Return ResourceManager.GetString("HistorialDeFirmas_V002", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property historialfirmas() As String
            Get
                Return ResourceManager.GetString("historialfirmas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property iCicloDocDevueltoDET_AI() As String
            Get
                Return ResourceManager.GetString("iCicloDocDevueltoDET_AI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property iFirmaDelDocumento_AI_v02() As String
            Get
                Return ResourceManager.GetString("iFirmaDelDocumento_AI_v02", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property iFirmaDelDocumento_AU_v02() As String
            Get
                Return ResourceManager.GetString("iFirmaDelDocumento_AU_v02", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property insertColonias() As String
            Get
                Return ResourceManager.GetString("insertColonias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property localidades() As String
            Get
                Return ResourceManager.GetString("localidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property municipios() As String
            Get
                Return ResourceManager.GetString("municipios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property paises() As String
            Get
                Return ResourceManager.GetString("paises", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ProgramName() As String
            Get
                Return ResourceManager.GetString("ProgramName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property ReporteBaseFirmas() As String
            Get
                Return ResourceManager.GetString("ReporteBaseFirmas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasAnio07() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasAnio07", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasAnioDepto06_24() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasAnioDepto06_24", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel6_24() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel6_24", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasMes07() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasMes07", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasMesDepto06_70() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasMesDepto06_70", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasMesDepto06_75() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasMesDepto06_75", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv06_70() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv06_70", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv06_75() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv06_75", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_BalanceGeneral06_3() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_BalanceGeneral06_3", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_BalanceGeneral06_4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_BalanceGeneral06_4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_BalanzaDeComprobación14() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_BalanzaDeComprobación14", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_BalanzaDeComprobacionAnual01() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_BalanzaDeComprobacionAnual01", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_EstadodeResultados12_2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_EstadodeResultados12_2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_EstadodeResultadosXdepto04() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_EstadodeResultadosXdepto04", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_PolizasxFecha08() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_PolizasxFecha08", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_PolizasXFechaResumen07() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_PolizasXFechaResumen07", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property RPT_Sinf_PolizaXFechaResumenDepto07_00() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RPT_Sinf_PolizaXFechaResumenDepto07_00", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property script_ActualizaNivelesCuentas() As String
            Get
                Return ResourceManager.GetString("script_ActualizaNivelesCuentas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property script_BalanzaDeComprobacion() As String
            Get
                Return ResourceManager.GetString("script_BalanzaDeComprobacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarAnualDepto() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarAnualDepto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarAnualDeptoNivel() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarAnualDeptoNivel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarDeCuentasAnual() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarDeCuentasAnual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarDeCuentasDepto() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarDeCuentasDepto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarDeCuentasDeptoNivel() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarDeCuentasDeptoNivel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_AuxiliarDeCuentasMensual() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_AuxiliarDeCuentasMensual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_BalanceGeneral() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_BalanceGeneral", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_BalanzaDeComprobancionAnual() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_BalanzaDeComprobancionAnual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_EstadoResultados() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_EstadoResultados", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_EstadoResultadosDepto() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_EstadoResultadosDepto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_SINF_PolizasXFecha() As String
            Get
                Return ResourceManager.GetString("Script_SINF_PolizasXFecha", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Script_Sinf_PolizasXFechaResumenDepto() As String
            Get
                Return ResourceManager.GetString("Script_Sinf_PolizasXFechaResumenDepto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Shopping_Cart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shopping_Cart", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property sinfBalanzaDeComprobación15() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sinfBalanzaDeComprobación15", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property sinfBalanzaDeComprobación15_50() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sinfBalanzaDeComprobación15_50", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property sinfBalanzaDeComprobación15_55() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sinfBalanzaDeComprobación15_55", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property sinfBalanzaDeComprobación15_56() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("sinfBalanzaDeComprobación15_56", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property TRIGGER_iCicloDocDevueltoDet_AI() As String
            Get
                Return ResourceManager.GetString("TRIGGER_iCicloDocDevueltoDet_AI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script AltaCuentasContables.
        '''</summary>
        Friend ReadOnly Property AltaCuentasContables() As String
            Get
                Return ResourceManager.GetString("AltaCuentasContables", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script CreateDetailTable.
        '''</summary>
        Friend ReadOnly Property CreateDetailTable() As String
            Get
                Return ResourceManager.GetString("CreateDetailTable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script CreateHeaderTable.
        '''</summary>
        Friend ReadOnly Property CreateHeaderTable() As String
            Get
                Return ResourceManager.GetString("CreateHeaderTable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script dbeBOOK.
        '''</summary>
        Friend ReadOnly Property dbeBOOK() As String
            Get
                Return ResourceManager.GetString("dbeBOOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script dbMINETRA.
        '''</summary>
        Friend ReadOnly Property dbMINETRA() As String
            Get
                Return ResourceManager.GetString("dbMINETRA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script dbPASS.
        '''</summary>
        Friend ReadOnly Property dbPASS() As String
            Get
                Return ResourceManager.GetString("dbPASS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script dbSTUDER.
        '''</summary>
        Friend ReadOnly Property dbSTUDER() As String
            Get
                Return ResourceManager.GetString("dbSTUDER", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script SCRIPTGENERAL_dbMINETRA.
        '''</summary>
        Friend ReadOnly Property SCRIPTGENERAL_dbMINETRA() As String
            Get
                Return ResourceManager.GetString("SCRIPTGENERAL_dbMINETRA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script SCRIPTGENERAL_EBOOK.
        '''</summary>
        Friend ReadOnly Property SCRIPTGENERAL_EBOOK() As String
            Get
                Return ResourceManager.GetString("SCRIPTGENERAL_EBOOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script SCRIPTGENERAL_PASS.
        '''</summary>
        Friend ReadOnly Property SCRIPTGENERAL_PASS() As String
            Get
                Return ResourceManager.GetString("SCRIPTGENERAL_PASS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script SCRIPTGENERAL_STUDER.
        '''</summary>
        Friend ReadOnly Property SCRIPTGENERAL_STUDER() As String
            Get
                Return ResourceManager.GetString("SCRIPTGENERAL_STUDER", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script usp_CLS_IDRELACIONAL_ACTUALIZAR.
        '''</summary>
        Friend ReadOnly Property usp_CLS_IDRELACIONAL_ACTUALIZAR() As String
            Get
                Return ResourceManager.GetString("usp_CLS_IDRELACIONAL_ACTUALIZAR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script usp_CLS_IDRELACIONAL_GUARDAR.
        '''</summary>
        Friend ReadOnly Property usp_CLS_IDRELACIONAL_GUARDAR() As String
            Get
                Return ResourceManager.GetString("usp_CLS_IDRELACIONAL_GUARDAR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script usp_GetFileAttach.
        '''</summary>
        Friend ReadOnly Property usp_GetFileAttach() As String
            Get
                Return ResourceManager.GetString("usp_GetFileAttach", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script Usp_GetLogoFileData.
        '''</summary>
        Friend ReadOnly Property Usp_GetLogoFileData() As String
            Get
                Return ResourceManager.GetString("Usp_GetLogoFileData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script usp_SINF_ActualizaNivelesCuenta.
        '''</summary>
        Friend ReadOnly Property usp_SINF_ActualizaNivelesCuenta() As String
            Get
                Return ResourceManager.GetString("usp_SINF_ActualizaNivelesCuenta", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to the SQL script UTILfn_SPLIT.
        '''</summary>
        Friend ReadOnly Property UTILfn_SPLIT() As String
            Get
                Return ResourceManager.GetString("UTILfn_SPLIT", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
