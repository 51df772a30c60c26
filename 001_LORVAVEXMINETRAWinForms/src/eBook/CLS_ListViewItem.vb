' Carries a form field's metadata on a WinForms list row so a ListView can display it. String
' flags are kept as text such as "0" or "No", not Boolean. A row is filled from one of two
' sources: setPropertiesAsThisControl copies a CLS_Controles and marks the row "E", and
' setPropertiesAsThisColumn copies a CLS_TextBoxColumn and marks it "D". addItem then inserts the
' row into a ListView. addItem reads Descripcion, TipoCampo and TipoSec at the moment it is
' called, so the copy must happen first. Changing those properties afterwards does not update the
' row's text, icon or second column.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBOOK
Public Class CLS_ListViewItem
    Inherits ListViewItem

    ''' <summary>
    ''' Set only by addItem to the ListView the row was added to. Nothing else in the class reads or
    ''' clears it.
    ''' </summary>
    Dim lstView_ As ListView

    Public Property ID() As Integer
        Get
            Return id_
        End Get
        Set(ByVal Value As Integer)
            Me.id_ = Value
        End Set
    End Property

    Dim id_ As Integer
    Public Property Descripcion() As String
        Get
            Return descripcion_
        End Get
        Set(ByVal Value As String)
            Me.descripcion_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty string, so a row added without any description shows empty text rather
    ''' than Nothing.
    ''' </summary>
    Dim descripcion_ As String = ""
    ''' <summary>
    ''' A text flag, not a Boolean. The constructor resets it to "0", and the copy methods overwrite
    ''' it with whatever text the source holds.
    ''' </summary>
    Public Property Obligatorio() As String
        Get
            Return obligatorio_
        End Get
        Set(ByVal Value As String)
            Me.obligatorio_ = Value
        End Set
    End Property
    Dim obligatorio_ As String = ""
    Public Property Configuracion() As Integer
        Get
            Return configuracion_
        End Get
        Set(ByVal Value As Integer)
            Me.configuracion_ = Value
        End Set
    End Property
    Dim configuracion_ As Integer
    Public Property Campo_Padre() As String
        Get
            Return campoPadre_
        End Get
        Set(ByVal Value As String)
            Me.campoPadre_ = Value
        End Set
    End Property
    Dim campoPadre_ As String = ""
    Public Property Campo_Filtro() As String
        Get
            Return campoFiltro_
        End Get
        Set(ByVal Value As String)
            Me.campoFiltro_ = Value
        End Set
    End Property
    Dim campoFiltro_ As String = ""
    Public Property Tabla_BNG() As Integer
        Get
            Return tablaBinding_
        End Get
        Set(ByVal Value As Integer)
            Me.tablaBinding_ = Value
        End Set
    End Property
    Dim tablaBinding_ As Integer
    Public Property Nombre_Campo_BNG() As String
        Get
            Return nomCampBNG_
        End Get
        Set(ByVal Value As String)
            Me.nomCampBNG_ = Value
        End Set
    End Property
    Dim nomCampBNG_ As String = ""
    Public Property Es_Campo_Llave_BNG() As String
        Get
            Return campoLlave_
        End Get
        Set(ByVal Value As String)
            Me.campoLlave_ = Value
        End Set
    End Property
    Dim campoLlave_ As String = ""
    Public Property ID_Plantilla() As Integer
        Get
            Return IDplantilla_
        End Get
        Set(ByVal Value As Integer)
            Me.IDplantilla_ = Value
        End Set
    End Property
    Dim IDplantilla_ As Integer
    Public Property TipoCampo() As String
        Get
            Return TipoCampo_
        End Get
        Set(ByVal Value As String)
            Me.TipoCampo_ = Value
        End Set
    End Property
    ''' <summary>
    ''' The empty-string initializer matters because addItem calls Trim on this value. Without it,
    ''' an item whose type was never assigned would fail there.
    ''' </summary>
    Dim TipoCampo_ As String = ""
    Public Property TipoSec() As String
        Get
            Return TipoSec_
        End Get
        Set(ByVal Value As String)
            Me.TipoSec_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Also trimmed in addItem, so the empty default keeps a never-assigned value from failing. The
    ''' copy methods overwrite it with the fixed markers "E" or "D".
    ''' </summary>
    Dim TipoSec_ As String = ""
    ''' <summary>
    ''' Uses "No" as its default text (set in the constructor), unlike the "0" default used by
    ''' Obligatorio.
    ''' </summary>
    Public Property Oculto() As String
        Get
            Return Oculto_
        End Get
        Set(ByVal Value As String)
            Me.Oculto_ = Value
        End Set
    End Property
    Dim Oculto_ As String = ""
    Public Property Multilinea() As Boolean
        Get
            Return _multilinea
        End Get
        Set(ByVal Value As Boolean)
            Me._multilinea = Value
        End Set
    End Property
    Dim _multilinea As Boolean
    Public Property Password() As String
        Get
            Return Password_
        End Get
        Set(ByVal Value As String)
            Me.Password_ = Value
        End Set
    End Property
    Dim Password_ As String = ""
    Public Property TablaPassword() As Integer
        Get
            Return TablaPassword_
        End Get
        Set(ByVal Value As Integer)
            Me.TablaPassword_ = Value
        End Set
    End Property
    Dim TablaPassword_ As Integer
    ''' <summary>
    ''' The constructor sets this to 50. Each copy method then overwrites it with the source's
    ''' value.
    ''' </summary>
    Public Property Longitud() As Integer
        Get
            Return Longitud_
        End Get
        Set(ByVal Value As Integer)
            Me.Longitud_ = Value
        End Set
    End Property
    Dim Longitud_ As Integer
    Public Property Validacion() As String
        Get
            Return Validacion_
        End Get
        Set(ByVal Value As String)
            Me.Validacion_ = Value
        End Set
    End Property
    Dim Validacion_ As String = ""
    Public Property TabIndex() As Integer
        Get
            Return TabIndex_
        End Get
        Set(ByVal Value As Integer)
            Me.TabIndex_ = Value
        End Set
    End Property
    Dim TabIndex_ As Integer
    Public Property ID_Datos() As Integer
        Get
            Return ID_Datos_
        End Get
        Set(ByVal Value As Integer)
            Me.ID_Datos_ = Value
        End Set
    End Property
    Dim ID_Datos_ As Integer
    Public Property NombreColumna() As String
        Get
            Return NomCol_
        End Get
        Set(ByVal Value As String)
            Me.NomCol_ = Value
        End Set
    End Property
    Dim NomCol_ As String = ""
    Public Property WebService() As String
        Get
            Return WebService_
        End Get
        Set(ByVal Value As String)
            Me.WebService_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Has no initializer, but the constructor sets it to "". The same holds for Duplicado_,
    ''' Multiple_, Formula_, Documentacion_, ValidacionEspecial_ and FuncionEspecial_.
    ''' </summary>
    Dim WebService_ As String
    Public Property Duplicado() As String
        Get
            Return Duplicado_
        End Get
        Set(ByVal Value As String)
            Me.Duplicado_ = Value
        End Set
    End Property
    Dim Duplicado_ As String
    Public Property Multiple() As String
        Get
            Return Multiple_
        End Get
        Set(ByVal Value As String)
            Me.Multiple_ = Value
        End Set
    End Property
    Dim Multiple_ As String
    Public Property Formula() As String
        Get
            Return Formula_
        End Get
        Set(ByVal Value As String)
            Me.Formula_ = Value
        End Set
    End Property
    Dim Formula_ As String
    Public Property Letra() As String
        Get
            Return Letra_
        End Get
        Set(ByVal Value As String)
            Me.Letra_ = Value
        End Set
    End Property
    Dim Letra_ As String = ""
    Public Property OrdenCalculo() As Integer
        Get
            Return OrdenCalculo_
        End Get
        Set(ByVal Value As Integer)
            Me.OrdenCalculo_ = Value
        End Set
    End Property
    Dim OrdenCalculo_ As Integer
    ''' <summary>
    ''' The constructor sets this to 112. It is a plain stored value that is not applied to any
    ''' column or control here.
    ''' </summary>
    Public Property Width() As Integer
        Get
            Return Width_
        End Get
        Set(ByVal Value As Integer)
            Me.Width_ = Value
        End Set
    End Property
    Dim Width_ As Integer
    Public Property SoloLectura() As String
        Get
            Return SoloLectura_
        End Get
        Set(ByVal Value As String)
            Me.SoloLectura_ = Value
        End Set
    End Property
    Dim SoloLectura_ As String = ""
    Public Property EsCampoBase() As String
        Get
            Return EsCampoBase_
        End Get
        Set(ByVal Value As String)
            Me.EsCampoBase_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Has no initializer. The constructor sets it to "0", and only setPropertiesAsThisControl
    ''' copies a new value into it.
    ''' </summary>
    Dim EsCampoBase_ As String
    Public Property Relacional() As String
        Get
            Return Rel_Def
        End Get
        Set(ByVal Value As String)
            Me.Rel_Def = Value
        End Set
    End Property
    Dim Rel_Def As String
    Public Property Nombre() As String
        Get
            Return Nombre_Campo
        End Get
        Set(ByVal Value As String)
            Me.Nombre_Campo = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike most string fields, neither an initializer nor the constructor sets this. It stays
    ''' Nothing until a copy method assigns Nombre.
    ''' </summary>
    Dim Nombre_Campo As String
    Public Property Documentacion() As String
        Get
            Return Documentacion_
        End Get
        Set(ByVal Value As String)
            Me.Documentacion_ = Value
        End Set
    End Property
    Dim Documentacion_ As String
    Public Property idMaximo() As Integer
        Get
            Return idMaximo_
        End Get
        Set(ByVal Value As Integer)
            Me.idMaximo_ = Value
        End Set
    End Property
    Dim idMaximo_ As Integer

    Public Property ValidacionEspecial() As String
        Get
            Return ValidacionEspecial_
        End Get
        Set(ByVal Value As String)
            Me.ValidacionEspecial_ = Value
        End Set
    End Property
    Dim ValidacionEspecial_ As String

    Public Property FuncionEspecial() As String
        Get
            Return FuncionEspecial_
        End Get
        Set(ByVal Value As String)
            Me.FuncionEspecial_ = Value
        End Set
    End Property
    Dim FuncionEspecial_ As String

    Public Property FuncionAutomatica() As String
        Get
            Return FuncionAutomatica_
        End Get
        Set(ByVal Value As String)
            Me.FuncionAutomatica_ = Value
        End Set
    End Property
    Dim FuncionAutomatica_ As String

    Property LinkaVista As Integer
        Get
            Return linkaVista_
        End Get
        Set(value As Integer)
            linkaVista_ = value
        End Set
    End Property
    Dim linkaVista_ As Integer

    Public Property HourType As Boolean
    ''' <summary>
    ''' An Integer rather than a Boolean. The constructor sets it to 0, and neither copy method
    ''' changes it.
    ''' </summary>
    Public Property FieldIsEmail As Integer

    ''' <summary>
    ''' The constructor does not initialize this, and neither copy method assigns it, so it stays 0
    ''' unless a caller sets it directly. UseColor behaves the same way and stays False.
    ''' </summary>
    Public Property LinkToBook As Integer
        Get
            Return m_LinkToBook
        End Get
        Set(value As Integer)
            m_LinkToBook = value
        End Set
    End Property
    Dim m_LinkToBook As Integer

    Public Property UseColor As Boolean
        Get
            Return m_UseColor
        End Get
        Set(value As Boolean)
            m_UseColor = value
        End Set
    End Property
    Dim m_UseColor As Boolean

    ''' <summary>
    ''' Sets the defaults a freshly created row needs before either copy method runs, such as
    ''' Longitud 50, Width 112, Oculto "No" and FuncionAutomatica "No". It does not set the row's
    ''' Text or ImageIndex; addItem does that.
    ''' </summary>
    Public Sub New(ByVal esVista As Boolean)
        Me.Obligatorio = "0"
        Me.EsCampoBase = "0"
        Me.Oculto = "No"
        Me.SoloLectura = "No"
        Me.Relacional = "0"
        Me.Longitud = 50
        Me.WebService = ""
        Me.Duplicado = "0"
        Me.Multiple = "0"
        Me.Formula = ""
        Me.Documentacion = ""
        Me.ValidacionEspecial = ""
        Me.FuncionEspecial = ""
        Me.FuncionAutomatica = "No"
        Me.Width = 112
        Me.LinkaVista = 0
        Me.Multilinea = False
        Me.FieldIsEmail = 0
    End Sub
    ''' <summary>
    ''' Sets the visible text from Descripcion and picks an icon from the trimmed TipoCampo. It then
    ''' adds the row and appends TipoSec as the second column. The icon match is exact and
    ''' case-sensitive after Trim: " Texto " gives index 1, "TEXTO" or "Lista" gives 4. The index
    ''' refers to the ListView's image list. ListView rejects an item that already belongs to a list
    ''' view, so each row can be added only once.
    ''' </summary>
    Sub addItem(ByVal lstView As ListView)
        lstView_ = lstView
        ' Every branch of the Select below assigns ImageIndex again, so this initial 0 is always
        ' replaced.
        Me.ImageIndex = 0
        Me.Text() = Me.Descripcion
        Select Case Me.TipoCampo.Trim()
            Case "Clave" : Me.ImageIndex = 0
            Case "Texto" : Me.ImageIndex = 1
            Case "Fecha" : Me.ImageIndex = 2
            Case "Numero" : Me.ImageIndex = 3
            Case Else : Me.ImageIndex = 4
        End Select

        ' The row is inserted before the subitem is appended. The first SubItems entry already
        ' mirrors the row's Text, so the appended TipoSec becomes the second column.
        lstView_.Items.Add(Me)
        Me.SubItems.Add(TipoSec.Trim())
    End Sub
    ''' <summary>
    ''' Copies a control's field settings onto this row and tags the row "E". NombreColumna,
    ''' FieldIsEmail, LinkToBook and UseColor are not copied and keep their previous values. Call
    ''' this after the constructor and before addItem.
    ''' </summary>
    Sub setPropertiesAsThisControl(ByVal Ctrl As CLS_Controles)
        Me.Campo_Filtro = Ctrl.Campo_Filtro
        Me.Campo_Padre = Ctrl.Campo_Padre
        Me.Configuracion = Ctrl.Configuracion
        Me.Descripcion = Ctrl.Descripcion
        Me.Documentacion = Ctrl.Documentacion
        Me.Duplicado = Ctrl.Duplicado
        Me.Es_Campo_Llave_BNG = Ctrl.Es_Campo_Llave_BNG
        Me.EsCampoBase = Ctrl.esCampoBase
        Me.Formula = Ctrl.Formula
        Me.FuncionAutomatica = Ctrl.FuncionAutomatica
        Me.FuncionEspecial = Ctrl.FuncionEspecial
        Me.ID = Ctrl.ID
        Me.ID_Datos = Ctrl.ID_Datos
        Me.ID_Plantilla = Ctrl.ID_Plantilla
        Me.idMaximo = Ctrl.idMaximo
        Me.Letra = Ctrl.Letra
        Me.LinkaVista = Ctrl.LinkaVista
        Me.Longitud = Ctrl.Longitud
        Me.Multiple = Ctrl.Multiple
        Me.Nombre = Ctrl.Nombre
        Me.Nombre_Campo_BNG = Ctrl.Nombre_Campo_BNG
        Me.Obligatorio = Ctrl.Obligatorio
        Me.Oculto = Ctrl.Oculto
        Me.OrdenCalculo = Ctrl.OrdenCalculo
        Me.Password = Ctrl.Password
        Me.Relacional = Ctrl.Relacional
        Me.SoloLectura = Ctrl.SoloLectura
        Me.TabIndex = Ctrl.TabIndex
        Me.Tabla_BNG = Ctrl.Tabla_BNG
        Me.TablaPassword = Ctrl.TablaPassword
        Me.TipoCampo = Ctrl.TipoCampo
        ' A fixed marker rather than a copied value. addItem shows it in the second column, which
        ' separates control-sourced rows ("E") from column-sourced rows ("D").
        Me.TipoSec = "E"
        Me.Validacion = Ctrl.Validacion
        Me.ValidacionEspecial = Ctrl.ValidacionEspecial
        Me.WebService = Ctrl.WebService
        Me.Width = Ctrl.Width
        Me.Multilinea = Ctrl.Multilinea
        Me.HourType = Ctrl.HourType
    End Sub
    ''' <summary>
    ''' The column counterpart of setPropertiesAsThisControl, and it tags the row "D". It also
    ''' copies NombreColumna. It does not copy EsCampoBase or Multilinea, so those keep their
    ''' constructor or earlier values ("0" and False after the constructor alone).
    ''' </summary>
    Sub setPropertiesAsThisColumn(ByVal col As CLS_TextBoxColumn)
        Me.Campo_Filtro = col.Campo_Filtro
        Me.Campo_Padre = col.Campo_Padre
        Me.Configuracion = col.Configuracion
        Me.Descripcion = col.Descripcion
        Me.Documentacion = col.Documentacion
        Me.Duplicado = col.Duplicado
        Me.Es_Campo_Llave_BNG = col.Es_Campo_Llave_BNG
        Me.Formula = col.Formula
        Me.FuncionAutomatica = col.FuncionAutomatica
        Me.FuncionEspecial = col.FuncionEspecial
        Me.ID = col.ID
        Me.ID_Datos = col.ID_Datos
        Me.ID_Plantilla = col.ID_Plantilla
        Me.idMaximo = col.idMaximo
        Me.Letra = col.Letra
        Me.LinkaVista = col.LinkaVista
        Me.Longitud = col.Longitud
        Me.Multiple = col.Multiple
        Me.Nombre = col.Nombre
        Me.Nombre_Campo_BNG = col.Nombre_Campo_BNG
        Me.NombreColumna = col.NombreColumna
        Me.Obligatorio = col.Obligatorio
        Me.Oculto = col.Oculto
        Me.OrdenCalculo = col.OrdenCalculo
        Me.Password = col.Password
        Me.Relacional = col.Relacional
        Me.SoloLectura = col.SoloLectura
        Me.TabIndex = col.TabIndex
        Me.Tabla_BNG = col.Tabla_BNG
        Me.TablaPassword = col.TablaPassword
        Me.TipoCampo = col.TipoCampo
        Me.TipoSec = "D"
        Me.Validacion = col.Validacion
        Me.ValidacionEspecial = col.ValidacionEspecial
        Me.WebService = col.WebService
        Me.Width = col.Width
        Me.HourType = col.HourType
    End Sub
End Class
End Namespace
