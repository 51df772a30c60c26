' Reads, adds and marks deleted the rows of the iActiveUsers book, one row per open capture
' screen. Reads come from the inherited SelectRows and map each row to a CLS_ActiveUsersEntity.
' Insert stores a new row through Functions.InsertinBook, and Delete negates the NUM_DOC of all of
' a login's live rows at once.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ActiveUsersEntity.DataBaseFieldNames

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iActiveUsers: who has a capture screen open, since when,
    ''' in which section and over which configuration (IdCaptura).
    ''' </summary>
    Public Class CLS_ActiveUsersDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iActiveUsers"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObjects() As List(Of CLS_ActiveUsersEntity)
            ' 1 = 1 fills the where slot so the order by can follow, and rows come oldest first. A
            ' NULL start date becomes Date.MinValue and a NULL IdCaptura becomes 0.
            Return SelectRows("1 = 1 order by " & Names.FechaDeInicio).Rows.Cast(Of DataRow).Select(Function(r) New CLS_ActiveUsersEntity With {
                .Id = Number(r, Names.Id),
                .UsuarioActivo = Text(r, Names.UsuarioActivo),
                .FechaDeInicio = If(IsDBNull(r(Names.FechaDeInicio)), Date.MinValue, CDate(r(Names.FechaDeInicio))),
                .Seccion = Text(r, Names.Seccion),
                .IdCaptura = If(IsDBNull(r(Names.IdCaptura)), 0, CDbl(r(Names.IdCaptura)))}).ToList
        End Function

        ''' <summary>
        ''' Returns the new NUM_DOC. Functions.AddValues stores a FechaDeInicio of Date.MinValue as
        ''' NULL, which GetEntityObjects reads back as Date.MinValue.
        ''' </summary>
        Public Function Insert(ByVal Entity As CLS_ActiveUsersEntity) As Integer
            With Entity
                Return Functions.InsertinBook(BookName, New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.UsuarioActivo, .UsuarioActivo, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.FechaDeInicio, .FechaDeInicio, ModEnums.FieldType.Fecha),
                    New CLS_FieldValues(Names.Seccion, .Seccion, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.IdCaptura, .IdCaptura, ModEnums.FieldType.Numero)}, Nothing, ConnectionString)
            End With
        End Function

        ''' <summary>
        ''' Marks every row of the user deleted; returns the number of rows changed.
        ''' </summary>
        Public Function Delete(ByVal Login As String) As Integer
            ' NUM_DOC > 0 keeps already deleted rows from flipping back. A login with live rows 3
            ' and 8 gets -3 and -8, and 2 is returned; a second call returns 0.
            Return CInt(Query(String.Format("update [{0}] set NUM_DOC = NUM_DOC * -1 where NUM_DOC > 0 and {1} = @LOGIN; select @@ROWCOUNT", HeaderTableName(), Names.UsuarioActivo), "@LOGIN", Login).Rows(0)(0))
        End Function

    End Class
End Namespace
