Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook
''' <summary>
''' Design-time column of the detail grid of a template: the grid-column counterpart of
''' CLS_Controles. It carries the field's definition; Insert_ and Update_ store it in the detail
''' section through the template field base of CoreFoundation. A right click shows its menu
''' (properties, delete) and a double click its properties.
''' </summary>
Public Class CLS_TextBoxColumn
    Inherits DataGridTextBoxColumn

    Private ReadOnly esVista_ As Boolean
    Private HostGrid_ As DataGrid
    Private ReadOnly ContextMenu1 As New ContextMenu()

    Public Event BorrarClick(ByVal Sender As Object, ByVal E As EventArgs)

    Public Property ID As Integer
    Public Property idMaximo As Integer
    Public Property FromToolbar As Boolean
    Public Property PnlNumero As Control
    Public Property TipoCampo As String = ""
    Public Property Descripcion As String = ""
    Public Property Nombre As String = ""
    Public Property NombreColumna As String = ""
    Public Property Obligatorio As String = "0"
    Public Property Configuracion As Integer
    Public Property Campo_Padre As String = ""
    Public Property Campo_Filtro As String = ""
    Public Property Tabla_BNG As Integer
    Public Property Nombre_Campo_BNG As String = ""
    Public Property Es_Campo_Llave_BNG As String = "No"
    Public Property ID_Plantilla As Integer
    Public Property ID_Datos As Integer
    Public Property Oculto As String = "No"
    Public Property SoloLectura As String = "No"
    Public Property Longitud As Integer = 50
    Public Property Duplicado As String = "0"
    Public Property Multiple As String = "0"
    Public Property Relacional As String = "0"
    Public Property Documentacion As String = ""
    Public Property ValidacionEspecial As String = ""
    Public Property FuncionEspecial As String = ""
    Public Property FuncionAutomatica As String = "No"
    Public Property FunctionInParameters As String = ""
    Public Property FunctionOutParameters As String = ""
    Public Property DefValue As String = ""
    Public Property HourType As Boolean
    Public Property Password As String = "No"
    Public Property TablaPassword As Integer
    Public Property WebService As String = ""
    Public Property Validacion As String = ""
    Public Property Formula As String = ""
    Public Property OrdenCalculo As Integer
    Public Property Letra As String = ""
    Public Property LinkaVista As Integer
    Public Property LinkToBook As Integer
    Public Property UseColor As Boolean
    Public Property Totalizable As Boolean
    Public Property DisplayFormat As String = ""
    Public Property EnvironmentVariable As CLS_EnvironmentVariables.eVariable
    Public Property TabIndex As Integer
    ''' <summary>"Si" when the field refreshes the checks (Checa) when it changes; the properties form shows and sets the text.</summary>
    Public Property ActualizaCheca As String = "Si"
    ''' <summary>Set when the length of a stored text field was changed, so saving the template alters its column.</summary>
    Public Property CambiaLongitud As Boolean

    ''' <summary>The width the column had before OcultaColumna hid it.</summary>
    Private m_VisibleWidth As Integer

    Public Sub New(ByVal esVista As Boolean)
        MyBase.New()
        esVista_ = esVista
        ContextMenu1.MenuItems.Add("&Propiedades", New EventHandler(AddressOf PropiedadesMenu_Click))
        If Not esVista Then ContextMenu1.MenuItems.Add("&Borrar", New EventHandler(AddressOf BorrarMenu_Click))
    End Sub

    ''' <summary>
    ''' Prepares the column for the grid: a new field gets a default description and name, and
    ''' the column maps the data column named after its ID. The caller adds it to the table style.
    ''' </summary>
    Public Sub addColumn(ByVal Grid As DataGrid, ByVal PanelEncabezado As Control)
        HostGrid_ = Grid
        PnlNumero = PanelEncabezado
        If Descripcion = "" Then
            Descripcion = "Descripcion " & idMaximo
            Nombre = "Descripcion_" & idMaximo
            TabIndex = ID * 4
        End If
        MappingName = ID.ToString
        CambiaPropiedades()
    End Sub

    ''' <summary>Shows the column's caption as its description.</summary>
    Public Sub CambiaPropiedades()
        HeaderText = Descripcion
        NullText = ""
    End Sub

    ''' <summary>Hides the column in the design grid (width 0) and marks the field hidden (Oculto "Si").</summary>
    Public Sub OcultaColumna()
        Oculto = "Si"
        If Width > 0 Then m_VisibleWidth = Width
        Width = 0
    End Sub

    ''' <summary>Shows the column again with the width it had (or the grid's default) and marks the field visible.</summary>
    Public Sub MuestraColumna()
        Oculto = "No"
        If Width <= 0 Then Width = If(m_VisibleWidth > 0, m_VisibleWidth, If(DataGridTableStyle IsNot Nothing AndAlso DataGridTableStyle.PreferredColumnWidth > 0, DataGridTableStyle.PreferredColumnWidth, 75))
    End Sub

    Public Sub ShowMenu(ByVal Sender As Control, ByVal Position As Drawing.Point)
        ContextMenu1.Show(Sender, Position)
    End Sub

    Public Sub MuestraPropiedades(ByVal Position As Drawing.Point)
        Using frm As New FrmPropiedades(Me, PnlNumero, HostGrid_)
            frm.esVista = esVista_
            If esVista_ Then frm.deshabilitaTodoslosCampos()
            frm.ShowDialog()
        End Using
        CambiaPropiedades()
    End Sub

    Private Sub PropiedadesMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        MuestraPropiedades(Drawing.Point.Empty)
    End Sub

    Private Sub BorrarMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A stored field loses its captured data, so that needs a confirmation.
        If ID_Datos <> 0 AndAlso MessageBox.Show("Precaucion: Borrar un campo hará que pierdas la información capturada en el mismo. ¿Deseas eliminar permanentemente el campo?", "Precaución", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        If DataGridTableStyle IsNot Nothing Then DataGridTableStyle.GridColumnStyles.Remove(Me)
        RaiseEvent BorrarClick(Me, e)
    End Sub

    ''' <summary>The field as the template field base of CoreFoundation stores it.</summary>
    Private Function FieldBase() As CoreFoundation.Templates.CLS_GridColumnBase
        Dim field As New CoreFoundation.Templates.CLS_GridColumnBase
        With field
            .ID = ID : .TipoCampo = TipoCampo : .Descripcion = Descripcion : .Nombre = Nombre : .NombreColumna = NombreColumna
            .Obligatorio = Obligatorio : .Configuracion = Configuracion : .Campo_Padre = Campo_Padre : .Campo_Filtro = Campo_Filtro
            .Tabla_BNG = Tabla_BNG : .Nombre_Campo_BNG = Nombre_Campo_BNG : .Es_Campo_Llave_BNG = Es_Campo_Llave_BNG
            .ID_Plantilla = ID_Plantilla : .ID_Datos = ID_Datos : .Oculto = Oculto : .SoloLectura = SoloLectura
            .Longitud = Longitud : .Duplicado = Duplicado : .Multiple = Multiple : .Relacional = Relacional
            .Documentacion = Documentacion : .ValidacionEspecial = ValidacionEspecial : .FuncionEspecial = FuncionEspecial
            .FuncionAutomatica = FuncionAutomatica : .DefValue = DefValue : .HourType = HourType : .Password = Password
            .TablaPassword = TablaPassword : .WebService = WebService : .Validacion = Validacion : .Formula = Formula
            .OrdenCalculo = OrdenCalculo : .Letra = Letra : .LinkaVista = LinkaVista
            .TabIndex = TabIndex : .Width = Width : .ActualizaChecka = ActualizaCheca
        End With
        Return field
    End Function

    Public Function Insert_() As Integer
        Return FieldBase().Insert_()
    End Function

    Public Function Update_() As Integer
        Return FieldBase().Update_()
    End Function

End Class
End Namespace
