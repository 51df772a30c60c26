Imports Oracle.ManagedDataAccess.Types
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Data.OleDb

Namespace eBOOK
Public Class frmEsperaRep
    Inherits System.Windows.Forms.Form

#Region "CONSTRUCTORES"

    Public Sub New(Query As String)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _inicio = True
        _Query = Query
    End Sub

#End Region

#Region "VARIABLES"

    Dim _inicio As Boolean
    Dim _Query As String
    Dim _dtTABLA As DataTable
    '
    'Se agrega la propiedad Tabla
    Public ReadOnly Property Tabla() As DataTable
        Get
            ' Nothing when loading failed.
            Return _dtTABLA
        End Get
    End Property

#End Region


#Region "EVENTOS"

    Private Sub frmEsperaRep_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Activated fires every time the form regains focus. The flag is cleared before
            ' loading so the load runs only once, even when DoEvents or a message box reactivates
            ' the form.
            If _inicio Then
                _inicio = False
                LlenaTabla()
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la funcion frmEsperaRep_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "METODOS"

    Private Sub LlenaTabla()
        Dim _dbConnection As SqlConnection = Nothing
        Dim _dataReader As SqlDataReader = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            '
            _dbConnection = New SqlConnection(CONFIG.SystemConnectionString())
            ' Counts the rows from the query's first FROM onward, so "select a from T where x=1"
            ' becomes "SELECT COUNT(*) FROM T WHERE X=1;".
            Dim _dbCommand As New SqlCommand("SELECT COUNT(*) " & Mid(_Query.Trim.ToUpper, InStr(_Query.Trim.ToUpper, "FROM")) & ";", _dbConnection)
            _dbConnection.Open()
            pgbReporte.Visible = True
            ' COUNT(*) returns a boxed Integer, which DirectCast needs; one PerformStep per row
            ' then fills the bar exactly.
            Try
                pgbReporte.Maximum = DirectCast(_dbCommand.ExecuteScalar, Integer)
            Catch exCount As Exception
                ' The count only drives the bar; when the query cannot be counted the bar keeps
                ' its default maximum.
            End Try
            pgbReporte.Step = 1
            pgbReporte.Minimum = 0
            ' The load runs on the UI thread, so DoEvents is what lets the bar and form repaint.
            Application.DoEvents()
            '
            _dbCommand.CommandText = _Query
            _dbCommand.CommandTimeout = 9999
            _dataReader = _dbCommand.ExecuteReader
            ' Get row(s) for schema.
            Dim _dTableName As DataTable = _dataReader.GetSchemaTable
            ' Create table.
            If Not _dTableName Is Nothing AndAlso _dTableName.Rows.Count > 0 Then
                ' Get column types from reader.
                _dtTABLA = New DataTable
                For Each row As DataRow In _dTableName.Rows
                    ' We must check whether the column name has already been registered
                    ' in the DataTable, because the GetSchemaTable() function will
                    ' return multiple rows for columns with the same name!
                    If Not _dtTABLA.Columns.Contains(row.Item("ColumnName").ToString) Then
                        ' Add columns to the DataTable strongly typed.
                        _dtTABLA.Columns.Add(row.Item("ColumnName").ToString, Type.GetType(row.Item("DataType").ToString))
                    End If
                Next
            Else
                ' Error.
                Throw New Exception("No fue posible obtener el schema.")
            End If
            Dim _dtNewRow As DataRow
            Dim _array() As Object
            While _dataReader.Read
                pgbReporte.PerformStep()
                Application.DoEvents()
                '
                _dtNewRow = _dtTABLA.NewRow
                ' The array holds every reader field; each table column, which skips duplicate
                ' names, takes the value of the first field with its name.
                ReDim _array(_dataReader.FieldCount - 1)
                _dataReader.GetValues(_array)
                For Each _col As DataColumn In _dtTABLA.Columns
                    _dtNewRow(_col) = _array(_dataReader.GetOrdinal(_col.ColumnName))
                Next
                _dtTABLA.Rows.Add(_dtNewRow)
            End While
            ' Un problema
            If _dtTABLA Is Nothing Then _dtTABLA = New DataTable("Datos")
            ' Cerramos nuestro datareader
            _dataReader.Close()
            _dbConnection.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error en la función LlenaTabla(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _dtTABLA = Nothing
        Finally
            If _dataReader IsNot Nothing Then _dataReader.Close()
            If _dbConnection IsNot Nothing Then _dbConnection.Dispose()
            pgbReporte.Visible = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
End Namespace
