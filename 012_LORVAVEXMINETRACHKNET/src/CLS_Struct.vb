Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DAT

Partial Public Class CLS_Struct
    Inherits Object

    Dim dtESTRUCTURA_ As DataTable = New DataTable
    Dim dtTABLAS_ As DataTable = New DataTable
    Dim dtUPDATES_ As DataTable = New DataTable
    Dim tabla_ As String
    ''' <summary>
    ''' Created only in the constructor and, unlike the other tables, not exposed through a
    ''' property.
    ''' </summary>
    Dim dtnuevos As DataTable

    Public ReadOnly Property Estructura As DataTable
        Get
            Return dtESTRUCTURA_
        End Get
    End Property
    Public ReadOnly Property CreateTable As DataTable
        Get
            Return dtTABLAS_
        End Get
    End Property
    Public ReadOnly Property UPDATES As DataTable
        Get
            Return dtUPDATES_
        End Get
    End Property

    Public Sub New()
        '' Estructura
        dtESTRUCTURA_.Columns.Add("CAMPO")
        ' Like CAMPO above, these columns get no type and so default to String, matching the typed
        ' columns of NUEVOS.
        dtESTRUCTURA_.Columns.Add("TIPO")
        dtESTRUCTURA_.Columns.Add("INFEXTRA")
        dtESTRUCTURA_.Columns.Add("LLENAR")
        dtESTRUCTURA_.Columns.Add("EXISTE")
        '' Nuevas tablas
        dtnuevos = New DataTable("NUEVOS")
        dtnuevos.Columns.Add("TABLA", GetType(String))
        dtnuevos.Columns.Add("CAMPO", GetType(String))
        dtnuevos.Columns.Add("TIPO", GetType(String))
        dtnuevos.Columns.Add("INFEXTRA", GetType(String))
        dtnuevos.Columns.Add("LLENAR", GetType(String))
        '' ACTUALIZACIONES
        dtUPDATES_.Columns.Add("SQLCOMMAND", GetType(String))
        dtUPDATES_.Columns.Add("SYSTEM", GetType(String))
        ' Called last so it sees every table with its full set of columns already defined.
        GeneraTablas()
    End Sub

End Class
