' Maps the iButtonsGroup book to CLS_ButtonsGroup_Info objects. Reads come from the inherited
' SelectRows and pass through GetEntityObject, and writes pass through GetFieldValues into
' Functions.InsertinBook and UpdateinBook.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info.FieldName

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iButtonsGroup: the groups the process buttons are shown in.
    ''' </summary>
    Public Class CLS_ButtonsGroup_DAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iButtonsGroup"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ButtonsGroup_Info
            Return New CLS_ButtonsGroup_Info With {
                .Id = Number(Row, Names.Id),
                .Clave = Text(Row, Names.Clave),
                .Nombre = Text(Row, Names.Nombre),
                .Descripcion = Text(Row, Names.Descripcion)}
        End Function

        Public Function GetAllGroups() As List(Of CLS_ButtonsGroup_Info)
            ' 1 = 1 fills the where slot so the rows can be ordered by Clave.
            Return SelectRows("1 = 1 order by " & Names.Clave).Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Id of the group with this key, or 0.
        ''' </summary>
        Public Function GetId(ByVal Clave As String) As Integer
            ' The key is bound as @CODE rather than written into the text; when no row matches,
            ' the result is 0.
            Dim Row As DataRow = FirstRow(SelectRows(Names.Clave & " = @CODE", "@CODE", Clave))
            Return If(Row Is Nothing, 0, Number(Row, Names.Id))
        End Function

        ''' <summary>
        ''' Only Clave, Nombre and Descripcion are listed; NUM_DOC is left out, so an update keeps
        ''' the row's NUM_DOC.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_ButtonsGroup_Info) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.Clave, .Clave, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(Names.Nombre, .Nombre, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Descripcion, .Descripcion, ModEnums.FieldType.Texto)}
            End With
        End Function

        ''' <summary>
        ''' Returns the new NUM_DOC; Info.Id is neither read nor set.
        ''' </summary>
        Public Function Insert(ByVal Info As CLS_ButtonsGroup_Info) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_ButtonsGroup_Info) As Integer
            ' Matches the row whose NUM_DOC is the absolute value of Info.Id. Returns that number,
            ' or 0 when no such row exists, for example for a group marked deleted.
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

    End Class
End Namespace
