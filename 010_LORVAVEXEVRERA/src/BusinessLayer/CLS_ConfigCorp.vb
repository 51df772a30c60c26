' Extends the base settings record with four more columns for a second database. Columns appends
' their names to the base list, and ReadRow and WriteRow call the base first and then move the
' four values between the row and these properties. The password is passed through
' Funciones.Decodifica_ when read and Funciones.Codifica_ when written. The property holds the
' value as used, and the row holds it as stored.
Namespace BusinessLayer
''' <summary>
''' Settings of the corporate database (dbMINETRA) that CHK_NET keeps beside the project ones, in
''' MinetraCorp.sys. The same file format as CLS_Config99 with four more columns.
''' </summary>
Public Class CLS_ConfigCorp
    Inherits CLS_Config99

    Public Sub New(ByVal Name As String)
        MyBase.New(Name)
    End Sub

    Public Property DbMinetraServer As String = ""
    Public Property DbMinetraUser As String = ""
    Public Property DbMinetraPassword As String = ""
    Public Property DbMinetraDataBase As String = ""
    Public Property CONN_STRING_MINETRA As String = ""

    Public ReadOnly Property DbMinetraConnectionString As String
        Get
            ' Built again on every read from the four current values, so changes made after
            ' ReadRow are reflected.
            Return BuildConnectionString(DbMinetraServer, DbMinetraUser, DbMinetraPassword, DbMinetraDataBase)
        End Get
    End Property

    Protected Overrides Function Columns() As List(Of String)
        Dim cols = MyBase.Columns()
        ' AddRange appends, so the base columns keep their order and the four new names come last;
        ' they must match the names ReadRow and WriteRow use.
        cols.AddRange({"SERVIDORMINETRA", "USUARIOMINETRA", "PASSWORDMINETRA", "BASEDATOSMINETRA"})
        Return cols
    End Function

    Protected Overrides Sub ReadRow(ByVal row As DataRow)
        MyBase.ReadRow(row)
        DbMinetraServer = Value(row, "SERVIDORMINETRA")
        DbMinetraUser = Value(row, "USUARIOMINETRA")
        DbMinetraPassword = Funciones.Decodifica_(Value(row, "PASSWORDMINETRA"))
        DbMinetraDataBase = Value(row, "BASEDATOSMINETRA")
    End Sub

    Protected Overrides Sub WriteRow(ByVal row As DataRow)
        MyBase.WriteRow(row)
        row("SERVIDORMINETRA") = DbMinetraServer
        row("USUARIOMINETRA") = DbMinetraUser
        row("PASSWORDMINETRA") = Funciones.Codifica_(DbMinetraPassword)
        row("BASEDATOSMINETRA") = DbMinetraDataBase
    End Sub

End Class
End Namespace
