' Builds a set of filter-entry controls in the work area and sizes the form to fit them, then
' writes the entered values back into a variables table on accept. Which constructor is used picks
' the source: the checked controls of a supplied panel, or the rows of a DataTable. Each entry is
' wrapped in a CTRL_SELFILTRO, which adds itself to pnlAreaTrabajo. After the form closes, callers
' read SeleccionOK to learn whether Aceptar was pressed, and read Variables for the updated
' DEFVALUE column.
#Region "Imports"

Imports System.Math
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

#End Region

Namespace eBook

    Public Class frmFiltros

        ''' <summary>
        ''' Panel source. _dtVariables stays Nothing, so ActualizaDefaultFiltros writes nothing
        ''' unless Variables is assigned before accept.
        ''' </summary>
        Public Sub New(ByVal pnlFiltros As System.Windows.Forms.Panel)
            MyBase.New()
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            _pnlFiltros = pnlFiltros
            _SeleccionOK = False
            'Add any initialization after the InitializeComponent() call
        End Sub

        ''' <summary>
        ''' Table source. Load only reads this table when _pnlFiltros is Nothing, so setting both
        ''' makes the panel win.
        ''' </summary>
        Public Sub New(ByVal dtVARIABLES As DataTable)
            MyBase.New()
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            'Add any initialization after the InitializeComponent() call
            _dtVariables = dtVARIABLES
            _SeleccionOK = False
        End Sub

#Region "-/* Declaraciones */-"
        Private _pnlFiltros As Panel
        Private _dtVariables As DataTable
        ''' <summary>
        ''' Stays False until btnAceptar succeeds, so closing by Escape or the window frame reports
        ''' no selection.
        ''' </summary>
        Private _SeleccionOK As Boolean
#End Region
#Region "-/* Objetos */-"
        Public Property pnlFiltros() As System.Windows.Forms.Panel
            Get
                Return Me._pnlFiltros
            End Get
            Set(ByVal Value As System.Windows.Forms.Panel)
                Me._pnlFiltros = Value
            End Set
        End Property
        Public Property Variables() As System.Data.DataTable
            Get
                Return Me._dtVariables
            End Get
            Set(ByVal Value As System.Data.DataTable)
                Me._dtVariables = Value
            End Set
        End Property
        Public ReadOnly Property SeleccionOK() As Boolean
            Get
                Return Me._SeleccionOK
            End Get
        End Property
#End Region
#Region "-/* Metodos privados */-"
        ''' <summary>
        ''' Sets the result to True without inspecting any control, so btnAceptar always goes on to
        ''' save and close.
        ''' </summary>
        Private Function ValidaFiltros() As Boolean
            Try
                ValidaFiltros = True
            Catch ex As Exception
                MessageBox.Show("Error en la funcion ValidaFiltros(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        Private Function CountControles() As Integer
            ' Because the loop variable is typed, each control is cast to CTRL_SELFILTRO. A
            ' control of another type throws, and the function then returns its default of 0 after
            ' the message.
            Dim _controlesU As CTRL_SELFILTRO
            Dim Cuenta As Integer
            Try
                Cuenta = 0
                For Each _controlesU In pnlAreaTrabajo.Controls
                    Cuenta = Cuenta + 1
                Next
                CountControles = Cuenta
            Catch ex As Exception
                MessageBox.Show("Error en la funcion CountControles(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        Private Sub ActualizaDefaultFiltros()
            Dim Row() As DataRow
            Dim _controlesU As CTRL_SELFILTRO
            Dim Row_aux As DataRow
            Try
                ' Skipped when the form was built from a panel with no table assigned, or when the
                ' table is empty.
                If Not _dtVariables Is Nothing AndAlso _dtVariables.Rows.Count > 0 Then
                    For Each _controlesU In pnlAreaTrabajo.Controls
                        ' Every row whose VARIABLE equals the trimmed filter name is updated, so
                        ' duplicate variable names all receive the same value.
                        Row = _dtVariables.Select("VARIABLE = '" & _controlesU.nomFiltro.Trim() & "'", "", DataViewRowState.CurrentRows)
                        ' Date filters take the picker value as a short date string in the current
                        ' culture. All other types store the trimmed text.
                        If _controlesU.tipoCampo = "FECHA" Then
                            For Each Row_aux In Row
                                Row_aux("DEFVALUE") = _controlesU.dtpFiltro.Value.ToShortDateString()
                            Next
                        Else
                            For Each Row_aux In Row
                                Row_aux("DEFVALUE") = _controlesU.txtFiltro.Text.Trim()
                            Next
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la funcion ActualizaDefaultFiltros(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region
#Region "-/* Eventos */-"
        Private Sub frmFiltros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then
                ' Disposes without setting _SeleccionOK, so the caller sees a cancelled selection.
                Me.Dispose()
            End If
        End Sub
        Private Sub frmFiltros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim _Ctrl_SelFiltro As CTRL_SELFILTRO
            Dim Row As DataRow
            Dim HeightCntrl As Integer
            Dim Ctrl As CTRL_FILTRO
            Try
                HeightCntrl = 0
                If Not _pnlFiltros Is Nothing Then
                    For Each Ctrl In _pnlFiltros.Controls
                        ' Only filters marked to be asked for get an entry control. Unchecked ones
                        ' are left out of this form.
                        If Ctrl.chkPreguntar.CheckState = CheckState.Checked Then
                            _Ctrl_SelFiltro = New CTRL_SELFILTRO(pnlAreaTrabajo, Ctrl, stabar)
                            _Ctrl_SelFiltro.addControl()
                            ' Keeps the height of the last control added, which the size
                            ' calculation treats as the height of every control.
                            HeightCntrl = _Ctrl_SelFiltro.Height
                        End If
                    Next
                Else
                    If Not _dtVariables Is Nothing Then
                        For Each Row In _dtVariables.Rows
                            _Ctrl_SelFiltro = New CTRL_SELFILTRO(pnlAreaTrabajo, Row("VARIABLE").ToString().Trim(), Row("DESCRIPCION").ToString().Trim(), Row("COMPARATIVO").ToString().Trim(), Row("TIPO_DATO").ToString().Trim(), Row("TABLADATO").ToString().Trim, Row("CAMPO").ToString().Trim(), stabar)
                            _Ctrl_SelFiltro.addControl()
                            HeightCntrl = _Ctrl_SelFiltro.Height
                        Next
                    End If
                End If
                ' For example, 3 controls of height 25 give 3*25+200 = 275. With no controls, the
                ' height is 200. If CountControles fails, it also yields 0.
                Me.Size = New Size(Me.Size.Width, (CountControles() * HeightCntrl) + 200)
                Try
                    ' Brings this process's window to the front. Any failure is ignored so it
                    ' cannot abort loading.
                    AppActivate(Process.GetCurrentProcess().Id)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MessageBox.Show("Error en la funcion frmFiltros_Load(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
            If ValidaFiltros() Then
                ' Defaults are written before the flag is set and the form closes, so a caller
                ' that sees SeleccionOK True also finds DEFVALUE updated.
                ActualizaDefaultFiltros()
                Me._SeleccionOK = True
                Me.Close()
            Else
                MessageBox.Show("Debe completar todos los filtros", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Sub
#End Region
    End Class

End Namespace
