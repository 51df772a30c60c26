' Builds and validates the field-matching panels that link a master book to one or more
' complementary books, each panel placed in a shared scrollable container. Both LoadRelations
' overloads read the master book's existing relations once and give that same result to each panel
' they create, then let the panel add itself to the container. The single-book overload also works
' out connection, server and database details for a possibly external complementary book.
' RelationConfigurationIsValid later checks the panels the overloads added.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.Controls
Public Class BookRelationsXtraUserControl

#Region "Methods"

    Public Function LoadRelations(MasterBookId As Integer, ComplementaryBookIds As List(Of Integer)) As Boolean
        Try

            ' When the id is not positive or the list is null or empty, no panel is added, but the
            ' function still returns True.
            If MasterBookId > 0 AndAlso ComplementaryBookIds IsNot Nothing AndAlso ComplementaryBookIds.Count > 0 Then

                'Get related books info
                Dim eBookBll As New CLS_HELP
                ' The relations are fetched once and shared by every panel in the loop, not
                ' fetched per complementary book.
                Dim dtMasterBookRelations = eBookBll.GetBookRelations(MasterBookId)

                'Add relation wizard
                Dim YLocation As Integer = 0
                For Each ComplementaryBookId As Integer In ComplementaryBookIds
                    Dim RelationControl As New BookRelationXtraUserControl(MasterBookId, ComplementaryBookId)
                    RelationControl.dtMasterBookRelations = dtMasterBookRelations
                    ' Empty strings are passed as the starting master and complementary edit
                    ' values, so no field is preselected.
                    RelationControl.AddControl(RelationConainerXtraScrollableControl, "", "")
                Next
            End If

            ' On an exception the message is shown and the function ends without a Return, so it
            ' yields the Boolean default False.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Public Function LoadRelations(MasterBookId As Integer, ComplementaryBookIds As Integer, MasterEditValue As String, ComplementaryEditValue As String) As Boolean
        Try

            If MasterBookId > 0 AndAlso ComplementaryBookIds > 0 Then

                'Get Book Data
                Dim eBookBll As New CLS_Book

                Dim ConnectionString = Config.SystemConnectionString
                Dim MasterBookInfo As CLS_BookInfo = eBookBll.GetBook(MasterBookId)
                ' This call fills the master book with external data if it has any; its Boolean
                ' result is ignored here.
                eBookBll.CheckAndGetExternalBookData(MasterBookInfo, ConnectionString)

                Dim ComplementaryConnectionString = Config.SystemConnectionString
                Dim ComplementaryBookInfo As CLS_BookInfo = eBookBll.GetBook(ComplementaryBookIds)
                Dim IsValidExternalBook As Boolean = eBookBll.CheckAndGetExternalBookData(ComplementaryBookInfo, ComplementaryConnectionString)

                Dim ServerNameOfExternalBook As String = String.Empty

                ' Takes the fourth semicolon-separated part and strips "database=", e.g.
                ' "server=A;x;y;database=Books" gives "Books".
                Dim ComplementaryBookBBDD As String = ComplementaryConnectionString.Split(";")(3).Replace("database=", "")
                Dim IsSameBBDD As Boolean = False
                If IsValidExternalBook Then
                    ' The server is the first part with "server=" removed; names are compared
                    ' ignoring case.
                    Dim MasterBookServerName As String = Config.SystemConnectionString.Split(";")(0).Replace("server=", "")
                    ServerNameOfExternalBook = ComplementaryConnectionString.Split(";")(0).Replace("server=", "")
                    IsSameBBDD = String.Equals(MasterBookServerName, ServerNameOfExternalBook, StringComparison.InvariantCultureIgnoreCase)
                End If


                'Get related books info
                Dim eBookBll2 As New CLS_HELP With {.ConnectionString = ConnectionString}
                Dim dtMasterBookRelations = eBookBll2.GetBookRelations(MasterBookInfo.Id)

                'Add relation wizard
                Dim YLocation As Integer = 0


                ' An external book on the master's own server gets an empty server name, so only a
                ' different server is passed to the panel.
                Dim BookRelationXtraControl As New BookRelationXtraUserControl(MasterBookInfo.Id, ComplementaryBookInfo.Id) With {.MasterConnectionString = ConnectionString,
                                                                                                                        .IsExternalBook = IsValidExternalBook,
                                                                                                                        .ComplementaryConnectionString = ComplementaryConnectionString,
                                                                                                                        .dtMasterBookRelations = dtMasterBookRelations,
                                                                                                                        .ServerNameByExternalBook = IIf(IsSameBBDD, String.Empty, ServerNameOfExternalBook),
                                                                                                                        .DbNameByExternalBook = ComplementaryBookBBDD
                                                                                                                        }

                BookRelationXtraControl.AddControl(RelationConainerXtraScrollableControl, MasterEditValue, ComplementaryEditValue)


            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Public Function RelationConfigurationIsValid() As Boolean
        ' Only panels of exactly this type are checked; other child controls are skipped, and an
        ' empty container counts as valid.
        For Each IC As Object In RelationConainerXtraScrollableControl.Controls
            If GetType(BookRelationXtraUserControl).Equals(IC.GetType) Then
                'Validate master book field
                If CType(IC, BookRelationXtraUserControl).MasterBookFieldsLookUpEdit.EditValue Is Nothing OrElse
CType(IC, BookRelationXtraUserControl).ComplementaryBookFieldsLookUpEdit.EditValue Is Nothing Then
                    ' A panel with either field lookup left unset makes the whole configuration
                    ' invalid.
                    Return False
                End If
            End If
        Next
        Return True
    End Function

#End Region

End Class
End Namespace
