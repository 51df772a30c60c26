' Dialog for choosing server connection settings. On load it reads the dbTAB_EST rows whose
' DESCRIP starts with CONFIGBV-, appends a row holding the public Servidor, BaseDatos, Usuario,
' Password and TipoBD fields, and binds the list and input boxes to that table, so selecting a row
' shows its values. Callers set those fields before the form loads.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Drawing.Printing

Namespace eBOOK
Public Class FrmBV_F4
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cast to CLS_SQL_DATA in Load to reach its adapter.
    ''' </summary>
    Dim daTBBV As CLS_DATA = New CLS_DATA(CONFIG.SystemConnectionString)
    Dim ds As New DataSet("Ds")

#Region "Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub FrmBV_F4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fill creates the BookVirtual table with the columns of dbTAB_EST.
        Call CType(daTBBV, CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE DESCRIP LIKE 'CONFIGBV-%'")
        Call CType(daTBBV, CLS_SQL_DATA).DataAdapter.Fill(ds, "BookVirtual")

        ' The form makes no Update call, so the appended row stays in memory only as an extra
        ' choice.
        ds.Tables("BookVirtual").Rows.Add(ds.Tables("BookVirtual").NewRow)
        ' Rows.Count - 1 points at the row just added; with 3 CONFIGBV rows loaded it is index 3.
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("DESCRIP") = "Mi Configuración"
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("SERVIDOR") = Me.Servidor
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("BASEDATOS") = Me.BaseDatos
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("USUARIO") = Me.Usuario
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("PASSWORD") = Me.Password
        ds.Tables("BookVirtual").Rows(ds.Tables("BookVirtual").Rows.Count - 1)("TIPOBD") = Me.TipoBD

        lstbooksvirtuales.DataSource = ds.Tables("BookVirtual")
        lstbooksvirtuales.DisplayMember = "DESCRIP"
        ' Starts on the appended row so the boxes first show the caller's current values.
        lstbooksvirtuales.SelectedIndex = ds.Tables("BookVirtual").Rows.Count - 1
        ' Every binding uses the same table as the list, so the boxes follow the selected row.
        txtservidor.DataBindings.Add("Text", ds.Tables("BookVirtual"), "SERVIDOR")
        txtbasedatos.DataBindings.Add("Text", ds.Tables("BookVirtual"), "BASEDATOS")
        txtusuario.DataBindings.Add("Text", ds.Tables("BookVirtual"), "USUARIO")
        txtpassword.DataBindings.Add("Text", ds.Tables("BookVirtual"), "PASSWORD")
        cmbTipoBD.DataBindings.Add("SelectedItem", ds.Tables("BookVirtual"), "TIPOBD")

    End Sub

    Private Sub btncancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Read in Load, so these must be set before the form is shown.
    ''' </summary>
    Public Servidor As String
    Public BaseDatos As String
    Public Usuario As String
    Public Password As String
    Public TipoBD As String

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        ' Or evaluates both sides; the check only requires that neither box is empty.
        If txttabla.Text = "" Or txtbasedatos.Text = "" Then
            MessageBox.Show("Todos los datos son obligatorios", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Edited box values are not copied back into the public fields before closing.
        Me.Close()


    End Sub
End Class
End Namespace
