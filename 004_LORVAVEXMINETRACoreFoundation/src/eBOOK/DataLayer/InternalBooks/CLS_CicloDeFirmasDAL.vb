' Reads and writes the signature-cycle rows of iCicloDeFirmas, turning each row into
' CLS_CicloDeFirmasInfo through GetEntityObject(Row) and each object back into field values
' through GetFieldValues. Lookups go by Id (NUM_DOC), by Clave or by BookId. The help-table
' queries build their SQL over HeaderTableName() directly, and ExecuteProcedureTerminalCF runs a
' caller-supplied statement on its own connection. The cycle type and the two permission members
' change type on the way in and out, so both mapping methods must change together.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iCicloDeFirmas: the signature cycles, each one over the
    ''' documents of a book, with the process that runs when a cycle ends.
    ''' </summary>
    Public Class CLS_CicloDeFirmasDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iCicloDeFirmas"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject() As DataTable
            Return SelectRows(Nothing)
        End Function

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CicloDeFirmasInfo
            ' TipoDeCiclo is stored as a number and cast to eTipoDeCiclo; a stored number with no
            ' matching member still converts, because a VB enum cast does not check range.
            ' PermitirCancelar and PermitirDescartar come out as 1 or 0 from the stored flag.
            Return New CLS_CicloDeFirmasInfo With {
                .Id = Number(Row, CLS_CicloDeFirmasInfo.FieldName.Id),
                .Clave = Text(Row, CLS_CicloDeFirmasInfo.FieldName.Clave),
                .Nombre = Text(Row, CLS_CicloDeFirmasInfo.FieldName.Nombre),
                .Descripcion = Text(Row, CLS_CicloDeFirmasInfo.FieldName.Descripcion),
                .BookId = Number(Row, CLS_CicloDeFirmasInfo.FieldName.BookId),
                .TipodeCiclo = CType(Number(Row, CLS_CicloDeFirmasInfo.FieldName.TipoDeCiclo), CLS_CicloDeFirmasInfo.eTipoDeCiclo),
                .PermitirCancelar = If(Flag(Row, CLS_CicloDeFirmasInfo.FieldName.PermitirCancelar), 1, 0),
                .PermitirDescartar = If(Flag(Row, CLS_CicloDeFirmasInfo.FieldName.PermitirDescartar), 1, 0),
                .ProcesoTerminalCiclo = Number(Row, CLS_CicloDeFirmasInfo.FieldName.ProcesoTerminalCiclo),
                .UseSchedule = Flag(Row, CLS_CicloDeFirmasInfo.FieldName.UseSchedule),
                .ScheduleId = Number(Row, CLS_CicloDeFirmasInfo.FieldName.ScheduleId),
                .ActivarFirmaLote = Flag(Row, CLS_CicloDeFirmasInfo.FieldName.ActivarFirmaLote),
                .AutoFinalizaProceso = Flag(Row, CLS_CicloDeFirmasInfo.FieldName.AutoFinalizaProceso),
                .ReporteLotes = Number(Row, CLS_CicloDeFirmasInfo.FieldName.ReporteLote),
                .ActivaDevolucion = Flag(Row, CLS_CicloDeFirmasInfo.FieldName.ActivaDevolucion),
                .ReporteDevolucion = Number(Row, CLS_CicloDeFirmasInfo.FieldName.ReporteDevolucion),
                .CamposValidacionSustitucion = Text(Row, CLS_CicloDeFirmasInfo.FieldName.CamposValidacionSustitucion)}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDeFirmasInfo
            ' The Id is searched in NUM_DOC, the same column the help queries below return as Id;
            ' Nothing comes back when no row matches.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        Public Function GetEntityObject(ByVal Code As String) As CLS_CicloDeFirmasInfo
            ' This overload searches the Clave column, since this book has no Code column.
            Dim Row As DataRow = FirstRow(SelectRows("Clave = @CODE", "@CODE", Code))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        ''' <summary>
        ''' The cycles over the documents of the book BookId.
        ''' </summary>
        Public Function getEntityObjectByBookId(ByVal BookId As Integer) As DataTable
            ' Returns the raw rows; a caller that needs objects maps each one with
            ' GetEntityObject(Row).
            Return SelectRows("BookId = @BOOK", "@BOOK", BookId)
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_CicloDeFirmasInfo) As List(Of CLS_FieldValues)
            With Info
                ' The permissions are saved as booleans from a nonzero test. Example:
                ' PermitirCancelar = 2 is saved as True and reads back as 1, so only zero versus
                ' nonzero survives a round trip. The enum is saved through CInt, and Id stays out
                ' because Update passes it separately.
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.Clave, .Clave, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.Nombre, .Nombre, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.Descripcion, .Descripcion, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.BookId, .BookId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.TipoDeCiclo, CInt(.TipodeCiclo), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.PermitirCancelar, .PermitirCancelar <> 0, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.PermitirDescartar, .PermitirDescartar <> 0, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ProcesoTerminalCiclo, .ProcesoTerminalCiclo, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.UseSchedule, .UseSchedule, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ScheduleId, .ScheduleId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ActivarFirmaLote, .ActivarFirmaLote, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.AutoFinalizaProceso, .AutoFinalizaProceso, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ReporteLote, .ReporteLotes, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ActivaDevolucion, .ActivaDevolucion, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.ReporteDevolucion, .ReporteDevolucion, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CicloDeFirmasInfo.FieldName.CamposValidacionSustitucion, .CamposValidacionSustitucion, ModEnums.FieldType.Texto)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_CicloDeFirmasInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_CicloDeFirmasInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Rows with NUM_DOC of zero or below are left out. The table name is bracketed so a
            ' name with spaces still parses, and only Id, Clave, Nombre and Descripcion are
            ' returned.
            Return Query(String.Format("select NUM_DOC as Id, Clave, Nombre, Descripcion from [{0}] where NUM_DOC > 0 order by Clave", HeaderTableName()))
        End Function

        ''' <summary>
        ''' The cycles with the process each one runs when it ends.
        ''' </summary>
        Public Function GetProcessHelpTable() As DataTable
            Return Query(String.Format("select NUM_DOC as Id, Clave, Nombre, ProcesoTerminalCiclo from [{0}] where NUM_DOC > 0 order by Clave", HeaderTableName()))
        End Function

        Public Function GetProcessHelpById(ByVal CicloId As Integer) As DataTable
            ' Unlike the list queries, this one has no NUM_DOC > 0 condition, and the Id goes in
            ' as a parameter rather than into the SQL text.
            Return Query(String.Format("select NUM_DOC as Id, Clave, Nombre, ProcesoTerminalCiclo from [{0}] where NUM_DOC = @ID", HeaderTableName()), "@ID", CicloId)
        End Function

        ''' <summary>
        ''' Runs the statement of a cycle's terminal process; returns the rows it changed.
        ''' </summary>
        Public Function ExecuteProcedureTerminalCF(ByVal Statement As String) As Integer
            ' The Using block closes the connection whether the statement ends normally or throws.
            ' The statement text runs as given, with no parameters.
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                ' ExecuteNonQuery reports the rows touched by INSERT, UPDATE or DELETE and -1 for
                ' other statements, so a result of -1 does not by itself mean failure.
                Return New SqlCommand(Statement, cn).ExecuteNonQuery()
            End Using
        End Function

    End Class
End Namespace
