' Wraps a DataLayer.CLS_SessWorkSpace record holding report session data such as SQL text, prompts
' and filter selection, copied into English-named properties. The wrapped record is kept in
' objSession, so an instance loaded from an id or a record writes back into that same record on
' Save. One built by the empty constructor gets a new record on its first Save. The shared FindBy
' builds a filter record from the properties that differ from their defaults and wraps each match.
Namespace eBook.BusinessLayer
Public Class CLS_SessionWorkSpace
    ''' <summary>
    ''' Set by GetData, or by Save when still Nothing; it stays Nothing until one of them runs.
    ''' </summary>
    Private objSession As eBOOK.DataLayer.CLS_SessWorkSpace


    Property Id As Integer
    Property ReportId As Integer
    Property UserInitials As String = ""
    Property Chain As String = ""
    Property SqlStatement As String = ""
    Property ActualPrompts As String = ""
    Property FilterSelection As String = ""
    Property AditionalInfo1 As String = ""
    Property AditionalInfo2 As String = ""
    Property AditionalInfo3 As String = ""

    Sub New()

    End Sub
    Sub New(ByVal Id As Integer)
        Me.GetData(New eBOOK.DataLayer.CLS_SessWorkSpace(Id))
    End Sub

    Sub New(ByVal Session As eBOOK.DataLayer.CLS_SessWorkSpace)
        Me.GetData(Session)
    End Sub

    ''' <summary>
    ''' A Nothing record raises instead of leaving defaults, and the error comes back prefixed with
    ''' GetData. String fields are copied as they are, without trimming.
    ''' </summary>
    Private Sub GetData(ByVal Session As eBOOK.DataLayer.CLS_SessWorkSpace)
        Try
            If Session IsNot Nothing Then
                Me.objSession = Session
                With Me.objSession
                    Me.ActualPrompts = .Actual_Prompts
                    Me.AditionalInfo1 = .Aditional_Info1
                    Me.AditionalInfo2 = .Aditional_Info2
                    Me.AditionalInfo3 = .Aditional_Info3
                    Me.Chain = .Chain
                    Me.FilterSelection = .Filter_Selection
                    Me.Id = .Id
                    Me.ReportId = .WsReport_Id
                    Me.SqlStatement = .SqlStatement
                    Me.UserInitials = .User_Ini
                End With
            Else
                Throw New Exception("No recibí una referencia de la clase CLS_SessionWorkSpace")
            End If
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_SessionWorkSpace.GetData: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every property onto objSession before choosing the operation, so Insert or Update
    ''' writes the current values. Returns whatever Insert or Update returns.
    ''' </summary>
    Public Function Save() As Integer
        Dim res As Integer = 0

        Try
            If objSession Is Nothing Then
                objSession = New eBOOK.DataLayer.CLS_SessWorkSpace
            End If
            With objSession
                .Actual_Prompts = Me.ActualPrompts
                .Aditional_Info1 = Me.AditionalInfo1
                .Aditional_Info2 = Me.AditionalInfo2
                .Aditional_Info3 = Me.AditionalInfo3
                .Chain = Me.Chain
                .Filter_Selection = Me.FilterSelection
                .Id = Me.Id
                .SqlStatement = Me.SqlStatement
                .User_Ini = Me.UserInitials
                .WsReport_Id = Me.ReportId

                ' Id 0 marks an unsaved session, matching the default of a new instance. After
                ' Insert, Id is read back from the record, so if Insert assigned one, a later Save
                ' takes the Update branch.
                If Me.Id = 0 Then
                    res = .Insert
                    Me.Id = .Id

                Else
                    res = .Update

                End If
            End With

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_SessionWorkSpace.Save: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Query by example, as in the column configuration. Text properties are compared trimmed and
    ''' case-insensitively against a default instance, so blank values are not filters, and matching
    ''' values are copied trimmed. An Id or ReportId of 0 is not a filter. A Nothing argument
    ''' raises, while no matches returns Nothing instead of an empty list.
    ''' </summary>
    Public Shared Function FindBy(ByVal Session As CLS_SessionWorkSpace) As List(Of CLS_SessionWorkSpace)
        Dim lstObj As List(Of CLS_SessionWorkSpace) = Nothing

        Try
            If Session IsNot Nothing Then
                Dim Val As New CLS_SessionWorkSpace
                Dim dataObj As New eBOOK.DataLayer.CLS_SessWorkSpace
                With Session
                    If .ActualPrompts.Trim.ToUpper <> Val.ActualPrompts.Trim.ToUpper Then
                        dataObj.Actual_Prompts = .ActualPrompts.Trim
                    End If
                    If .AditionalInfo1.Trim.ToUpper <> Val.AditionalInfo1.Trim.ToUpper Then
                        dataObj.Aditional_Info1 = .AditionalInfo1.Trim
                    End If
                    If .AditionalInfo2.Trim.ToUpper <> Val.AditionalInfo2.Trim.ToUpper Then
                        dataObj.Aditional_Info2 = .AditionalInfo2.Trim
                    End If
                    If .AditionalInfo3.Trim.ToUpper <> Val.AditionalInfo3.Trim.ToUpper Then
                        dataObj.Aditional_Info3 = .AditionalInfo3.Trim
                    End If
                    If .Chain.Trim.ToUpper <> Val.Chain.Trim.ToUpper Then
                        dataObj.Chain = .Chain.Trim
                    End If
                    If .FilterSelection.Trim.ToUpper <> Val.FilterSelection.Trim.ToUpper Then
                        dataObj.Filter_Selection = .FilterSelection.Trim
                    End If
                    If .Id <> Val.Id Then
                        dataObj.Id = .Id
                    End If
                    If .ReportId <> Val.ReportId Then
                        dataObj.WsReport_Id = .ReportId
                    End If
                    If .SqlStatement.Trim.ToUpper <> Val.SqlStatement.Trim.ToUpper Then
                        dataObj.SqlStatement = .SqlStatement.Trim
                    End If
                    If .UserInitials.Trim.ToUpper <> Val.UserInitials.Trim.ToUpper Then
                        dataObj.User_Ini = .UserInitials.Trim
                    End If
                End With
                ' Nothing entries are skipped, and each record is wrapped through the record
                ' constructor, which keeps it as objSession for later Save calls.
                Dim lst As List(Of eBOOK.DataLayer.CLS_SessWorkSpace) = eBOOK.DataLayer.CLS_SessWorkSpace.FindBy(dataObj)
                If lst IsNot Nothing AndAlso lst.Count > 0 Then
                    Dim lstSess As New List(Of CLS_SessionWorkSpace)
                    For Each item As eBOOK.DataLayer.CLS_SessWorkSpace In lst
                        If item IsNot Nothing Then
                            lstSess.Add(New CLS_SessionWorkSpace(item))
                        End If
                    Next
                    lstObj = lstSess
                End If
            Else
                Throw New Exception("No recibí una referencia de la clase CLS_SessionWorkSpace.")
            End If
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_SessionWorkSpace.FindBy: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return lstObj
    End Function

End Class
End Namespace
